' Stands in for Microsoft.Office.Interop.Word (Word, a host program that can't be had). CreateObject("Word.Application")
' finds Application by its ProgId. Documents are the files the code names: opened, added from a template (a copy
' of it), saved and saved as to the path given, closed. Bookmarks with their texts and document variables are kept
' per document, written into a saved .docx and beside the saved file (see Werte). Nothing is shown: there is no Word window.
Namespace Microsoft.Office.Interop.Word

    <ProgId("Word.Application")>
    Public Class Application
        Private ReadOnly _documents As Documents
        Private ReadOnly _selection As Selection
        Friend Aktiv As Document

        Public Sub New()
            _documents = New Documents(Me)
            _selection = New Selection(Me)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Documents As Documents
            Get
                Return _documents
            End Get
        End Property

        Public ReadOnly Property ActiveDocument As Document
            Get
                If Aktiv Is Nothing Then Throw New COMException("Dieser Befehl ist nicht verfügbar, weil kein Dokument geöffnet ist.")
                Return Aktiv
            End Get
        End Property

        Public ReadOnly Property Selection As Selection
            Get
                Return _selection
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As New Window
        Public ReadOnly Property Options As New Options
        Public ReadOnly Property AddIns As New AddIns
        Public Property Visible As Boolean
        Public Property WindowState As WdWindowState

        ''' <summary>There is no macro engine here, so no macro can be run.</summary>
        Public Sub Run(MacroName As String)
            Throw New COMException("Das Makro '" & MacroName & "' kann nicht ausgeführt werden.")
        End Sub

        Public Sub Quit(Optional SaveChanges As Object = Nothing)
            For Each d In _documents.Liste.ToArray()
                d.Close(SaveChanges)
            Next
        End Sub
    End Class

    Public Class Documents
        Implements IEnumerable

        Private ReadOnly _app As Application
        Friend ReadOnly Liste As New List(Of Document)
        Private _neu As Integer

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Liste.Count
            End Get
        End Property

        ''' <summary>Opens the file; a file that is already open gives its open document.</summary>
        Public Function Open(FileName As Object) As Document
            Dim pfad = Path.GetFullPath(CStr(FileName))
            Dim d = Liste.Find(Function(x) x.FullName = pfad)
            If d Is Nothing Then
                If Not File.Exists(pfad) Then Throw New COMException("Die Datei '" & pfad & "' wurde nicht gefunden.")
                d = New Document(_app, pfad, pfad, Werte.Laden(pfad), Path.GetFileName(pfad))
                Liste.Add(d)
            End If
            _app.Aktiv = d
            Return d
        End Function

        ''' <summary>A new document; with a template, a copy of it with the template's bookmarks and variables.</summary>
        Public Function Add(Optional Template As Object = Nothing) As Document
            Dim vorlage = If(Template Is Nothing OrElse CStr(Template) = "", "", Path.GetFullPath(CStr(Template)))
            If vorlage <> "" AndAlso Not File.Exists(vorlage) Then Throw New COMException("Die Vorlage '" & vorlage & "' wurde nicht gefunden.")
            _neu += 1
            Dim d = New Document(_app, vorlage, "", If(vorlage = "", New Werte, Werte.Laden(vorlage)), "Dokument" & _neu)
            Liste.Add(d)
            _app.Aktiv = d
            Return d
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Liste.GetEnumerator()
        End Function
    End Class

    Public Class Document
        Private ReadOnly _app As Application
        Private _quelle As String
        Private _fullName As String
        Private ReadOnly _name As String
        Friend ReadOnly Werte As Werte

        Friend Sub New(app As Application, quelle As String, fullName As String, werte As Werte, name As String)
            _app = app
            _quelle = quelle
            _fullName = fullName
            Me.Werte = werte
            _name = name
            Bookmarks = New Bookmarks(Me)
            Variables = New Variables(Me)
        End Sub

        Public ReadOnly Property Bookmarks As Bookmarks
        Public ReadOnly Property Variables As Variables

        Public ReadOnly Property Name As String
            Get
                Return If(_fullName = "", _name, Path.GetFileName(_fullName))
            End Get
        End Property

        Public ReadOnly Property FullName As String
            Get
                Return If(_fullName = "", _name, _fullName)
            End Get
        End Property

        Public Sub Save()
            ' An unnamed document throws here, where Word would ask for a file name with its Save
            ' As dialog.
            If _fullName = "" Then Throw New COMException("Das Dokument '" & _name & "' hat noch keinen Dateinamen.")
            ' The document's content is not written by Word here: the bytes are copied from the
            ' file it came from, and a new document without a template is saved as an empty file
            ' rather than a Word document.
            Interop.Werte.Ablegen(_quelle, _fullName, "")
            _quelle = _fullName
            Werte.InDocxSchreiben(_fullName)
            Werte.Speichern(_fullName)
        End Sub

        Public Sub SaveAs(FileName As Object)
            _fullName = Path.GetFullPath(CStr(FileName))
            Save()
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
            ' Without SaveChanges the document is closed unsaved, whereas Word asks whether to
            ' save a changed document. Any non-zero value saves, so wdPromptToSaveChanges (-2)
            ' saves without asking.
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
            _app.Documents.Liste.Remove(Me)
            If _app.Aktiv Is Me Then _app.Aktiv = _app.Documents.Liste.LastOrDefault()
        End Sub
    End Class

    ''' <summary>A bookmark's text, or (not in a bookmark) text kept by the range alone.</summary>
    Public Class Range
        Private ReadOnly _doc As Document
        Friend ReadOnly Textmarke As String
        Private _text As String = ""

        Friend Sub New(doc As Document, textmarke As String)
            _doc = doc
            Me.Textmarke = textmarke
        End Sub

        Public Property Text As String
            Get
                Return If(Textmarke Is Nothing, _text, _doc.Werte.Lesen("Textmarke", Textmarke))
            End Get
            Set(value As String)
                ' The bookmark keeps its name and only its text changes, unlike Word, where
                ' writing to a bookmark's Range.Text deletes the bookmark.
                If Textmarke Is Nothing Then _text = value Else _doc.Werte.Setzen("Textmarke", Textmarke, value)
            End Set
        End Property
    End Class

    Public Class Bookmarks
        Implements IEnumerable

        Private ReadOnly _doc As Document

        Friend Sub New(doc As Document)
            _doc = doc
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _doc.Werte.Namen("Textmarke").Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Bookmark
            Get
                Dim name = If(TypeOf Index Is String, CStr(Index), _doc.Werte.Namen("Textmarke")(CInt(Index) - 1))
                If Not Exists(name) Then Throw New COMException("Die Textmarke '" & name & "' ist nicht vorhanden.")
                Return New Bookmark(_doc, name)
            End Get
        End Property

        Public Function Exists(Name As String) As Boolean
            Return _doc.Werte.Hat("Textmarke", Name)
        End Function

        ''' <summary>Adds (or moves) a bookmark; it takes the text of the range it is put on.</summary>
        Public Function Add(Name As String, Optional Range As Object = Nothing) As Bookmark
            Dim r = TryCast(Range, Range)
            _doc.Werte.Setzen("Textmarke", Name, If(r Is Nothing, "", r.Text))
            Return New Bookmark(_doc, Name)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _doc.Werte.Namen("Textmarke").Select(Function(n) New Bookmark(_doc, n)).GetEnumerator()
        End Function
    End Class

    Public Class Bookmark
        Private ReadOnly _doc As Document

        Friend Sub New(doc As Document, name As String)
            _doc = doc
            Me.Name = name
            Range = New Range(doc, name)
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Range As Range

        Public Sub Delete()
            _doc.Werte.Entfernen("Textmarke", Name)
        End Sub
    End Class

    Public Class Variables
        Implements IEnumerable

        Private ReadOnly _doc As Document

        Friend Sub New(doc As Document)
            _doc = doc
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _doc.Werte.Namen("Variable").Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Variable
            Get
                Dim name = If(TypeOf Index Is String, CStr(Index), _doc.Werte.Namen("Variable")(CInt(Index) - 1))
                If Not _doc.Werte.Hat("Variable", name) Then Throw New COMException("Die Variable '" & name & "' ist nicht vorhanden.")
                Return New Variable(_doc, name)
            End Get
        End Property

        Public Function Add(Name As String, Optional Value As Object = Nothing) As Variable
            ' An existing variable of that name just gets the new value, whereas Word raises an
            ' error when Add is given a name that already exists.
            _doc.Werte.Setzen("Variable", Name, Value)
            Return New Variable(_doc, Name)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _doc.Werte.Namen("Variable").Select(Function(n) New Variable(_doc, n)).GetEnumerator()
        End Function
    End Class

    Public Class Variable
        Private ReadOnly _doc As Document

        Friend Sub New(doc As Document, name As String)
            _doc = doc
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String

        Public Property Value As String
            Get
                Return _doc.Werte.Lesen("Variable", Name)
            End Get
            Set(value As String)
                _doc.Werte.Setzen("Variable", Name, value)
            End Set
        End Property
    End Class

    ''' <summary>Where the user is in the active document: on a bookmark or variable field, or at its start.</summary>
    Public Class Selection
        Private ReadOnly _app As Application
        Private _textmarke As String

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Public Function [GoTo](Optional What As Object = Nothing, Optional Name As Object = Nothing) As Range
            Dim doc = _app.ActiveDocument
            Dim n = CStr(Name)
            If What = WdGoToItem.wdGoToField Then
                If Not doc.Werte.Hat("Variable", n) Then Throw New COMException("Das Feld '" & n & "' ist nicht vorhanden.")
                _textmarke = Nothing
            Else
                If Not doc.Bookmarks.Exists(n) Then Throw New COMException("Die Textmarke '" & n & "' ist nicht vorhanden.")
                _textmarke = n
            End If
            Return Range
        End Function

        Public Sub HomeKey(Optional Unit As Object = Nothing)
            _textmarke = Nothing
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Dim doc = _app.ActiveDocument
                ' Each call makes a new Range. Text set on a range that is not on a bookmark stays
                ' in that Range object and never reaches the document, unlike Word, where it would
                ' be written into the text.
                Return New Range(doc, If(_textmarke IsNot Nothing AndAlso doc.Bookmarks.Exists(_textmarke), _textmarke, Nothing))
            End Get
        End Property
    End Class

    Public Class Window
        Public ReadOnly Property View As New View
        Public ReadOnly Property Panes As Panes

        Public Sub New()
            Panes = New Panes(Me)
        End Sub

        Public ReadOnly Property ActivePane As Pane
            Get
                Return Panes(1)
            End Get
        End Property
    End Class

    Public Class Panes
        Friend ReadOnly Liste As New List(Of Pane)

        Friend Sub New(w As Window)
            Liste.Add(New Pane(Me, w.View))
        End Sub

        Default Public ReadOnly Property Item(Index As Integer) As Pane
            Get
                Return Liste(Index - 1)
            End Get
        End Property
    End Class

    Public Class Pane
        Private ReadOnly _panes As Panes

        Friend Sub New(panes As Panes, view As View)
            _panes = panes
            Me.View = view
        End Sub

        Public ReadOnly Property View As View

        Public Sub Close()
            If _panes.Liste.Count > 1 Then _panes.Liste.Remove(Me)
        End Sub
    End Class

    Public Class View
        Public Property Type As WdViewType = WdViewType.wdPrintView
        Public Property SeekView As WdSeekView = WdSeekView.wdSeekMainDocument
        ''' <summary>
        ''' Always wdPaneNone, since there is no window to split.
        ''' </summary>
        Public ReadOnly Property SplitSpecial As WdSpecialPane = WdSpecialPane.wdPaneNone
    End Class

    Public Class Options
        Public Property SaveInterval As Integer = 10
    End Class

    ''' <summary>Templates loaded as add-ins; they must exist.</summary>
    Public Class AddIns
        Private ReadOnly _liste As New List(Of String)

        Public Sub Add(FileName As String)
            If Not File.Exists(FileName) Then Throw New COMException("Die Datei '" & FileName & "' wurde nicht gefunden.")
            _liste.Add(Path.GetFullPath(FileName))
        End Sub
    End Class

    Public Enum WdWindowState
        wdWindowStateMaximize = 1
    End Enum

    Public Enum WdGoToItem
        wdGoToBookmark = -1
        wdGoToField = 7
    End Enum

    Public Enum WdUnits
        wdStory = 6
    End Enum

    Public Enum WdSpecialPane
        wdPaneNone = 0
    End Enum

    Public Enum WdViewType
        wdNormalView = 1
        wdOutlineView = 2
        wdPrintView = 3
    End Enum

    Public Enum WdSeekView
        wdSeekMainDocument = 0
        wdSeekCurrentPageHeader = 9
    End Enum

End Namespace
