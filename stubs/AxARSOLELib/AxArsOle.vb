' Stands in for AxARSOLELib.AxArsOle, the ActiveX viewer of the COLD archive (OnDemand), which can't be had:
' a plain control (no AxHost) that takes the viewer's calls, keeps logon, folder, search fields, document,
' page and zoom, and shows in its text what it was asked to open. With no archive behind it, a search that
' names at least one field finds the one document those fields name.

Namespace AxARSOLELib

    Public Class AxArsOle
        Inherits Control
        Implements ISupportInitialize

        Private Const FEHLER As Integer = 1
        Private ReadOnly _anzeige As New Label With {.Dock = DockStyle.Fill, .BackColor = Color.White, .Padding = New Padding(8)}
        Private ReadOnly _felder As New List(Of String())
        Private _server As String = ""
        Private _user As String = ""
        Private _angemeldet As Boolean
        Private _ordner As String = ""
        Private _treffer As Integer
        Private _offen As Integer = -1
        Private _seite As Integer = 1
        Private _zoom As Integer = 100
        Private _meldungsmodus As Integer

        Public Sub New()
            Controls.Add(_anzeige)
            Anzeigen()
        End Sub

        Public Property OcxState As AxHost.State
        Public Property ContainingControl As ContainerControl

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Function SetUserMessageMode(mode As Integer) As Integer
            _meldungsmodus = mode
            Return 0
        End Function

        ''' <summary>
        ''' Any server, user and password are accepted here and 0 is returned. The password is never
        ''' used, whereas a real archive server refuses a wrong one.
        ''' </summary>
        Public Function Logon(server As Object, user As Object, password As Object) As Integer
            _server = Convert.ToString(server)
            _user = Convert.ToString(user)
            _angemeldet = True
            Anzeigen()
            Return 0
        End Function

        Public Sub Logoff()
            _angemeldet = False
            _ordner = ""
            _felder.Clear()
            _treffer = 0
            _offen = -1
            Anzeigen()
        End Sub

        Public Function OpenFolder(folder As String) As Integer
            If Not _angemeldet OrElse String.IsNullOrEmpty(folder) Then Return FEHLER
            _ordner = folder
            _felder.Clear()
            _treffer = 0
            _offen = -1
            Anzeigen()
            Return 0
        End Function

        Public Function ClearFolderSearchFields() As Integer
            If _ordner = "" Then Return FEHLER
            _felder.Clear()
            Return 0
        End Function

        Public Function SetFolderSearchFieldData(name As String, op As Integer, value1 As String, value2 As String) As Integer
            If _ordner = "" OrElse String.IsNullOrEmpty(name) Then Return FEHLER
            _felder.RemoveAll(Function(f) f(0) = name)
            _felder.Add({name, Convert.ToString(value1), Convert.ToString(value2)})
            Return 0
        End Function

        Public Function GetNumFolderSearchFields(ByRef count As Object) As Integer
            count = _felder.Count
            Return If(_ordner = "", FEHLER, 0)
        End Function

        Public Function GetFolderSearchFieldName(index As Object, ByRef name As Object) As Integer
            If index < 0 OrElse index >= _felder.Count Then Return FEHLER
            name = _felder(index)(0)
            Return 0
        End Function

        Public Function SearchFolder(append As Integer) As Integer
            If _ordner = "" Then Return FEHLER
            _treffer = If(_felder.Any(Function(f) f(1) <> ""), 1, 0)
            Anzeigen()
            Return 0
        End Function

        Public Function GetNumDocsInList(ByRef count As Object) As Integer
            count = _treffer
            Return 0
        End Function

        Public Function GetNumFolderDisplayFields(ByRef count As Object) As Integer
            count = _felder.Count
            Return If(_ordner = "", FEHLER, 0)
        End Function

        Public Function GetFolderDisplayFieldName(index As Short, ByRef name As Object) As Integer
            Return GetFolderSearchFieldName(index, name)
        End Function

        Public Function GetDocDisplayValue(doc As Short, field As Short, ByRef value As Object) As Integer
            If doc < 0 OrElse doc >= _treffer OrElse field < 0 OrElse field >= _felder.Count Then Return FEHLER
            value = _felder(field)(1)
            Return 0
        End Function

        Public Function OpenDoc(index As Integer, path As String, flags As Integer) As Integer
            If index < 0 OrElse index >= _treffer Then Return FEHLER
            _offen = index
            _seite = 1
            Anzeigen()
            Return 0
        End Function

        Public Sub CloseDoc()
            _offen = -1
            Anzeigen()
        End Sub

        Public Function GetDocNumPages(ByRef pages As Object) As Integer
            pages = If(_offen < 0, 0, 1)
            Return If(_offen < 0, FEHLER, 0)
        End Function

        Public Function GetDocCurrentPage(ByRef page As Object) As Integer
            page = _seite
            Return If(_offen < 0, FEHLER, 0)
        End Function

        Public Function SetDocCurrentPage(page As Integer) As Integer
            If _offen < 0 OrElse page <> 1 Then Return FEHLER
            _seite = page
            Anzeigen()
            Return 0
        End Function

        Public Function SetDocZoom(percent As Short, ByRef oldPercent As Object, ByRef scrollPos As Object) As Integer
            If _offen < 0 Then Return FEHLER
            oldPercent = _zoom
            _zoom = percent
            Anzeigen()
            Return 0
        End Function

        Public Function ScrollDocVert(type As Short, ByRef position As Object) As Integer
            Return If(_offen < 0, FEHLER, 0)
        End Function

        Public Function GetNumDocAnnotations(ByRef count As Object) As Integer
            count = 0
            Return If(_offen < 0, FEHLER, 0)
        End Function

        Public Function GetAnnotationForDoc(index As Integer, ByRef text As String, ByRef user As String, ByRef datetime As String,
                                            ByRef page As Object, ByRef isPublic As Object, ByRef canCopy As Object) As Integer
            Return FEHLER
        End Function

        ''' <summary>Prints the shown text of the open document to the named printer; 0 when it was printed.</summary>
        Public Function PrintDoc(startPage As Integer, endPage As Integer, printer As String, orientation As Integer, copies As Integer,
                                 farbe As Integer, links As Double, oben As Double, rechts As Double, unten As Double, flags As Integer) As Integer
            ' Only the status text of the control goes to the printer, on one page. Start and end
            ' page, orientation, colour, margins and flags are ignored, unlike the real viewer,
            ' which prints the pages of the archived document.
            If _offen < 0 Then Return FEHLER
            Try
                Using pd As New Printing.PrintDocument
                    If Not String.IsNullOrEmpty(printer) Then pd.PrinterSettings.PrinterName = printer
                    pd.PrinterSettings.Copies = CShort(Math.Max(1, copies))
                    AddHandler pd.PrintPage, Sub(s, e) e.Graphics.DrawString(_anzeige.Text, _anzeige.Font, Brushes.Black, e.MarginBounds)
                    pd.Print()
                End Using
                Return 0
            Catch ex As Exception
                Return FEHLER
            End Try
        End Function

        Private Sub Anzeigen()
            Dim sb As New Text.StringBuilder("COLD-Archiv (kein Archivserver angeschlossen)" & vbCrLf)
            If _angemeldet Then sb.AppendLine("Server: " & _server & ", Benutzer: " & _user)
            If _ordner <> "" Then sb.AppendLine("Ordner: " & _ordner)
            For Each f In _felder
                sb.AppendLine("  " & f(0) & " = " & f(1) & If(f(2) <> "", " .. " & f(2), ""))
            Next
            If _offen >= 0 Then sb.AppendLine("Dokument " & (_offen + 1) & " von " & _treffer & ", Seite " & _seite & " von 1, Zoom " & _zoom & " %")
            _anzeige.Font = New Font(FontFamily.GenericSansSerif, Math.Max(6.0F, 9.0F * _zoom / 100.0F))
            _anzeige.Text = sb.ToString()
        End Sub
    End Class

End Namespace
