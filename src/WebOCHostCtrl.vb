''' <summary>
''' Document view of the viewer forms. There is no Internet Explorer under Mono, and Mono's own
''' WebBrowser needs a Gecko engine that is not there, so this is a plain read-only viewer: it shows
''' the text of RTF, plain text/HTML/XML and Word .docx files and raises the browser events the
''' forms handle.
''' </summary>
Public Class WebOCHostCtrl
    Inherits UserControl

    ''' <summary>
    ''' These events use the AxSHDocVw event argument types, so handlers with those signatures
    ''' attach to this control.
    ''' </summary>
    Public Event TopLevelNavigateComplete2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event)
    Public Event StatusTextChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_StatusTextChangeEvent)

    Private WithEvents m_Anzeige As New RichTextBox
    ''' <summary>
    ''' Browser-style history. m_Position indexes the entry shown, and -1 means nothing has been
    ''' shown yet.
    ''' </summary>
    Private m_Verlauf As New List(Of String)
    Private m_Position As Integer = -1
    ''' <summary>
    ''' Lines still to print and the next one to draw; Seite_Drucken carries both from one page to
    ''' the next.
    ''' </summary>
    Private m_Drucken As String()
    Private m_DruckZeile As Integer

    Public Property BrowserContextMenu As Boolean

    Public Sub New()
        m_Anzeige.ReadOnly = True
        m_Anzeige.BackColor = SystemColors.Window
        m_Anzeige.Dock = DockStyle.Fill
        m_Anzeige.DetectUrls = False
        Me.Controls.Add(m_Anzeige)
    End Sub

    Public Sub Navigate(ByVal url As String)
        Anzeigen(url)
        ' Like a browser, navigating drops the entries ahead of the current one. With A,B,C and
        ' position 0 after two GoBack calls, Navigate(D) leaves A,D at position 1.
        If m_Position < m_Verlauf.Count - 1 Then m_Verlauf.RemoveRange(m_Position + 1, m_Verlauf.Count - m_Position - 1)
        m_Verlauf.Add(url)
        m_Position = m_Verlauf.Count - 1
    End Sub

    Public Sub GoBack()
        If m_Position > 0 Then
            m_Position -= 1
            ' The list stays as it is, so GoForward can return to the later entries.
            Anzeigen(m_Verlauf(m_Position))
        End If
    End Sub

    Public Sub GoForward()
        If m_Position < m_Verlauf.Count - 1 Then
            m_Position += 1
            Anzeigen(m_Verlauf(m_Position))
        End If
    End Sub

    ''' <summary>Back to the first document shown.</summary>
    Public Sub GoHome()
        If m_Verlauf.Count > 0 Then
            ' The later entries are kept, so GoForward still steps through them from here.
            m_Position = 0
            Anzeigen(m_Verlauf(0))
        End If
    End Sub

    Private Sub Anzeigen(ByVal url As String)
        ' Status is raised with the URL before loading and with "Fertig" afterwards.
        ' NavigateComplete2 fires even for a missing file or an unknown format.
        RaiseEvent StatusTextChange(Me, New AxSHDocVw.DWebBrowserEvents2_StatusTextChangeEvent(url))
        Dim datei As String = url
        If datei.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then datei = New Uri(datei).LocalPath
        ' Clearing first means an empty URL leaves the view blank.
        m_Anzeige.Clear()
        If datei <> "" Then
            If Not IO.File.Exists(datei) Then
                m_Anzeige.Text = url & ": nicht gefunden."
            Else
                ' The extension is lowercased, so ".RTF" and ".rtf" are treated alike.
                Select Case LCase(IO.Path.GetExtension(datei))
                    Case ".rtf"
                        m_Anzeige.LoadFile(datei, RichTextBoxStreamType.RichText)
                    Case ".docx", ".docm", ".dotx", ".dotm"
                        m_Anzeige.Text = DocxText(datei)
                    Case ".txt", ".csv", ".xml", ".htm", ".html", ".log", ".ini"
                        ' HTML and XML appear as their raw markup text and are not rendered.
                        m_Anzeige.Text = IO.File.ReadAllText(datei, System.Text.Encoding.Default)
                    Case Else
                        m_Anzeige.Text = datei & ": dieses Format kann hier nicht angezeigt werden."
                End Select
            End If
        End If
        RaiseEvent TopLevelNavigateComplete2(Me, New AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event(Nothing, url))
        RaiseEvent StatusTextChange(Me, New AxSHDocVw.DWebBrowserEvents2_StatusTextChangeEvent("Fertig"))
    End Sub

    ''' <summary>The paragraphs of a Word document (word/document.xml), one per line.</summary>
    Private Function DocxText(ByVal datei As String) As String
        Const W As String = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
        Dim sb As New System.Text.StringBuilder
        Using zip As New IO.Compression.ZipArchive(IO.File.OpenRead(datei), IO.Compression.ZipArchiveMode.Read)
            Dim eintrag As IO.Compression.ZipArchiveEntry = zip.GetEntry("word/document.xml")
            ' An archive without word/document.xml shows nothing.
            If eintrag Is Nothing Then Return ""
            Dim doc As New Xml.XmlDocument
            Using s As IO.Stream = eintrag.Open()
                doc.Load(s)
            End Using
            ' Paragraphs are taken in document order. Inside each, w:t text, w:tab and w:br/w:cr
            ' are kept, and the paragraph ends with CRLF. <w:t>A</w:t><w:tab/><w:t>B</w:t> gives
            ' "A", a tab, "B", then a line break.
            For Each p As Xml.XmlNode In doc.GetElementsByTagName("p", W)
                For Each n As Xml.XmlNode In p.SelectNodes(".//*")
                    If n.NamespaceURI <> W Then Continue For
                    Select Case n.LocalName
                        Case "t" : sb.Append(n.InnerText)
                        Case "tab" : sb.Append(vbTab)
                        Case "br", "cr" : sb.Append(vbCrLf)
                    End Select
                Next
                sb.Append(vbCrLf)
            Next
        End Using
        Return sb.ToString
    End Function

    ''' <summary>Prints the shown text; with prompt the print dialog comes first.</summary>
    Public Sub Print(ByVal prompt As Boolean)
        Using pd As New Printing.PrintDocument
            If prompt Then
                Using dlg As New PrintDialog
                    ' The dialog works on the same PrintDocument, so the printer and settings
                    ' chosen there are the ones printed with.
                    dlg.Document = pd
                    ' Cancel leaves before anything is printed; the Using blocks still dispose the
                    ' dialog and the document.
                    If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
                End Using
            End If
            ' The text is copied at this moment. CRLF is turned into LF before splitting, so no
            ' line keeps a stray CR.
            m_Drucken = m_Anzeige.Text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
            m_DruckZeile = 0
            ' pd.Print calls this handler once per page until HasMorePages is False.
            AddHandler pd.PrintPage, AddressOf Seite_Drucken
            pd.Print()
        End Using
    End Sub

    Private Sub Seite_Drucken(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim y As Single = e.MarginBounds.Top
        Dim h As Single = m_Anzeige.Font.GetHeight(e.Graphics)
        ' Lines are drawn only while a whole line fits above the bottom margin.
        Do While m_DruckZeile < m_Drucken.Length AndAlso y + h <= e.MarginBounds.Bottom
            e.Graphics.DrawString(m_Drucken(m_DruckZeile), m_Anzeige.Font, Brushes.Black, e.MarginBounds.Left, y)
            y += h
            m_DruckZeile += 1
        Loop
        ' With a margin height of 900 and a line height of 15, a page holds 60 lines, so 130 lines
        ' print as pages of 60, 60 and 10.
        e.HasMorePages = m_DruckZeile < m_Drucken.Length
    End Sub

    ''' <summary>This viewer has no Internet options.</summary>
    Public Sub InternetOptions()
    End Sub

    ''' <summary>Asks for a text and selects its next occurrence after the cursor.</summary>
    Public Sub Find()
        Dim suche As String = InputBox("Suchen nach:", "Suchen")
        ' InputBox returns an empty string on Cancel as well, so nothing is searched.
        If suche = "" Then Exit Sub
        ' The search starts after the end of the current selection, capped at the text length.
        ' RichTextBox.Find selects the match it finds.
        Dim pos As Integer = m_Anzeige.Find(suche, Math.Min(m_Anzeige.SelectionStart + m_Anzeige.SelectionLength, m_Anzeige.TextLength), RichTextBoxFinds.None)
        ' If nothing is found after the cursor, the search wraps around to the start of the text.
        If pos < 0 Then pos = m_Anzeige.Find(suche, 0, RichTextBoxFinds.None)
        If pos >= 0 Then m_Anzeige.ScrollToCaret()
    End Sub

    Public Sub Cut()
        m_Anzeige.Cut()
    End Sub

    Public Sub Copy()
        m_Anzeige.Copy()
    End Sub

    Public Sub Paste()
        m_Anzeige.Paste()
    End Sub
End Class
