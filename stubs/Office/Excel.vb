' Stands in for Microsoft.Office.Interop.Excel (Excel, a host program that can't be had). CreateObject("Excel.Application")
' finds Application by its ProgId; ApplicationClass is the same for New. Workbooks are the files the code names:
' opened, added (empty, with sheet "Tabelle1", or from a template copy), saved and saved as to the path given,
' closed. Sheet names and cell values are kept per workbook and beside the saved file (see Werte); a new
' workbook is written as the tab-separated text of its first sheet. Nothing is shown: there is no Excel window.
Namespace Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' Keeps workbooks in memory and in files of its own rather than driving Excel: Save writes the
    ''' first sheet as tab-separated text, not a workbook file Excel could open, and Visible changes
    ''' nothing because no window exists.
    ''' </summary>
    <ProgId("Excel.Application")>
    Public Class Application
        Friend Aktiv As Workbook

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks As Workbooks
        Public Property Visible As Boolean

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return Aktiv
            End Get
        End Property

        ''' <summary>A cell of the active sheet; setting it sets the cell's value.</summary>
        Public Property Cells(RowIndex As Object, ColumnIndex As Object) As Object
            Get
                Return Blatt().Cells(RowIndex, ColumnIndex)
            End Get
            Set(value As Object)
                Blatt().Cells(RowIndex, ColumnIndex) = value
            End Set
        End Property

        Private Function Blatt() As Worksheet
            If Aktiv Is Nothing Then Throw New COMException("Es ist keine Arbeitsmappe geöffnet.")
            Return Aktiv.ActiveSheet
        End Function

        ''' <summary>Closes every workbook without saving.</summary>
        Public Sub Quit()
            ' Drops the open workbooks with no prompt about unsaved changes, which Excel can show,
            ' and the Application object stays usable.
            Workbooks.Liste.Clear()
            Aktiv = Nothing
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private ReadOnly _app As Application
        Friend ReadOnly Liste As New List(Of Workbook)
        Private _neu As Integer

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Liste.Count
            End Get
        End Property

        ''' <summary>Opens the file; a file that is already open gives its open workbook.</summary>
        Public Function Open(Filename As String) As Workbook
            Dim pfad = Path.GetFullPath(Filename)
            Dim b = Liste.Find(Function(x) x.FullName = pfad)
            If b Is Nothing Then
                If Not File.Exists(pfad) Then Throw New COMException("'" & pfad & "' wurde nicht gefunden.")
                b = New Workbook(_app, pfad, pfad, Werte.Laden(pfad), Path.GetFileName(pfad))
                Liste.Add(b)
            End If
            _app.Aktiv = b
            Return b
        End Function

        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim vorlage = If(Template Is Nothing OrElse CStr(Template) = "", "", Path.GetFullPath(CStr(Template)))
            If vorlage <> "" AndAlso Not File.Exists(vorlage) Then Throw New COMException("'" & vorlage & "' wurde nicht gefunden.")
            _neu += 1
            Dim b = New Workbook(_app, vorlage, "", If(vorlage = "", New Werte, Werte.Laden(vorlage)), "Mappe" & _neu)
            Liste.Add(b)
            _app.Aktiv = b
            Return b
        End Function
    End Class

    Public Class Workbook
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
            If werte.Namen("Blatt").Count = 0 Then
                ' A workbook with no stored sheet names gets exactly one sheet, named "Tabelle1"
                ' or after its file, whereas a new Excel workbook gets as many sheets as Excel's
                ' settings give.
                werte.Setzen("Blatt", "1", If(quelle = "", "Tabelle1", Path.GetFileNameWithoutExtension(quelle)))
            End If
            Sheets = New Sheets(Me)
        End Sub

        Public ReadOnly Property Sheets As Sheets

        Public ReadOnly Property ActiveSheet As Object
            Get
                ' This is always the first sheet, whichever sheet was used last; in Excel it is
                ' the selected sheet.
                Return Sheets(1)
            End Get
        End Property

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
            If _fullName = "" Then Throw New COMException("Die Arbeitsmappe '" & _name & "' hat noch keinen Dateinamen.")
            Interop.Werte.Ablegen(_quelle, _fullName, CType(Sheets(1), Worksheet).AlsText())
            _quelle = _fullName
            Werte.Speichern(_fullName)
        End Sub

        Public Sub SaveAs(Filename As Object)
            _fullName = Path.GetFullPath(CStr(Filename))
            Save()
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
            _app.Workbooks.Liste.Remove(Me)
            If _app.Aktiv Is Me Then _app.Aktiv = _app.Workbooks.Liste.LastOrDefault()
        End Sub
    End Class

    Public Class Sheets
        Implements IEnumerable

        Private ReadOnly _mappe As Workbook

        Friend Sub New(mappe As Workbook)
            _mappe = mappe
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _mappe.Werte.Namen("Blatt").Count
            End Get
        End Property

        ''' <summary>A sheet by its 1-based position or its name.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                If TypeOf Index Is String Then
                    For i = 1 To Count
                        If String.Equals(_mappe.Werte.Lesen("Blatt", CStr(i)), Index, StringComparison.OrdinalIgnoreCase) Then Return New Worksheet(_mappe, i)
                    Next
                    Throw New COMException("Das Blatt '" & Index & "' ist nicht vorhanden.")
                End If
                If Index < 1 OrElse Index > Count Then Throw New COMException("Ungültiger Index.")
                Return New Worksheet(_mappe, CInt(Index))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Enumerable.Range(1, Count).Select(Function(i) New Worksheet(_mappe, i)).GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly _mappe As Workbook
        Private ReadOnly _nr As Integer

        Friend Sub New(mappe As Workbook, nr As Integer)
            _mappe = mappe
            _nr = nr
        End Sub

        Public Property Name As String
            Get
                Return _mappe.Werte.Lesen("Blatt", CStr(_nr))
            End Get
            Set(value As String)
                _mappe.Werte.Setzen("Blatt", CStr(_nr), value)
            End Set
        End Property

        ''' <summary>A cell (1-based row and column); setting it sets the cell's value.</summary>
        Public Property Cells(RowIndex As Object, ColumnIndex As Object) As Object
            Get
                Return New Range(_mappe, _nr & "!R" & CInt(RowIndex) & "C" & CInt(ColumnIndex))
            End Get
            Set(value As Object)
                _mappe.Werte.Setzen("Zelle", _nr & "!R" & CInt(RowIndex) & "C" & CInt(ColumnIndex), value)
            End Set
        End Property

        ''' <summary>All columns of the sheet.</summary>
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(_mappe, Nothing)
            End Get
        End Property

        ''' <summary>The sheet's cells as tab-separated lines.</summary>
        Friend Function AlsText() As String
            Dim zellen As New Dictionary(Of Point, String)
            Dim vor = _nr & "!R"
            For Each n In _mappe.Werte.Namen("Zelle")
                If Not n.StartsWith(vor) Then Continue For
                Dim rc = n.Substring(vor.Length).Split("C"c)
                zellen(New Point(CInt(rc(1)), CInt(rc(0)))) = _mappe.Werte.Lesen("Zelle", n)
            Next
            Dim sb As New Text.StringBuilder
            If zellen.Count = 0 Then Return ""
            For z = 1 To zellen.Keys.Max(Function(p) p.Y)
                Dim zeile As New List(Of String)
                For s = 1 To zellen.Keys.Max(Function(p) p.X)
                    Dim v As String = Nothing
                    zellen.TryGetValue(New Point(s, z), v)
                    zeile.Add(If(v, "").Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " "))
                Next
                sb.AppendLine(String.Join(vbTab, zeile))
            Next
            Return sb.ToString()
        End Function
    End Class

    ''' <summary>One cell, or (without a cell) the columns of a sheet.</summary>
    Public Class Range
        Private ReadOnly _mappe As Workbook
        Private ReadOnly _zelle As String

        Friend Sub New(mappe As Workbook, zelle As String)
            _mappe = mappe
            _zelle = zelle
        End Sub

        Public Property Value As Object
            Get
                ' For a Columns range, Value reads as Nothing and setting it is ignored, whereas
                ' in Excel it reads or fills the cells of those columns.
                Return If(_zelle Is Nothing, Nothing, _mappe.Werte.Lesen("Zelle", _zelle))
            End Get
            Set(value As Object)
                If _zelle IsNot Nothing Then _mappe.Werte.Setzen("Zelle", _zelle, value)
            End Set
        End Property

        ''' <summary>Column widths only matter on screen, and there is none.</summary>
        Public Sub AutoFit()
        End Sub
    End Class

End Namespace
