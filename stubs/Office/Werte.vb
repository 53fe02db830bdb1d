' Part of the stand-ins for Word and Excel (no Office type of its own): what the code sets on one document or
' workbook (bookmarks, document variables, cells, sheet names), kept in memory and in a sidecar file beside the
' saved file (".<name>.werte.xml"), which a later Open reads again as long as the file is unchanged. A saved .docx
' also gets its bookmarks (added ones too), their texts and its variables written into it. Without a sidecar, bookmarks, variables and sheet
' names are read from an Office Open XML file (.docx, .xlsx ...).

Namespace Microsoft.Office.Interop

    Friend Class Werte
        Private Const W As String = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
        Private ReadOnly _t As New DataTable("Werte")

        Friend Sub New()
            _t.Columns.Add("Art")
            _t.Columns.Add("Name")
            _t.Columns.Add("Wert")
        End Sub

        Private Function Finden(art As String, name As String) As DataRow
            For Each r As DataRow In _t.Rows
                If r("Art") = art AndAlso String.Equals(r("Name"), name, StringComparison.OrdinalIgnoreCase) Then Return r
            Next
            Return Nothing
        End Function

        Friend Function Hat(art As String, name As String) As Boolean
            Return Finden(art, name) IsNot Nothing
        End Function

        Friend Function Lesen(art As String, name As String) As String
            Dim r = Finden(art, name)
            Return If(r Is Nothing OrElse r.IsNull("Wert"), Nothing, CStr(r("Wert")))
        End Function

        Friend Sub Setzen(art As String, name As String, wert As Object)
            Dim s = If(wert Is Nothing OrElse IsDBNull(wert), "", Convert.ToString(wert))
            Dim r = Finden(art, name)
            If r Is Nothing Then _t.Rows.Add(art, name, s) Else r("Wert") = s
        End Sub

        Friend Sub Entfernen(art As String, name As String)
            Dim r = Finden(art, name)
            If r IsNot Nothing Then _t.Rows.Remove(r)
        End Sub

        Friend Function Namen(art As String) As List(Of String)
            Dim l As New List(Of String)
            For Each r As DataRow In _t.Rows
                If r("Art") = art Then l.Add(r("Name"))
            Next
            Return l
        End Function

        Friend Function Kopie() As Werte
            Dim k As New Werte
            k._t.Merge(_t)
            Return k
        End Function

        Private Shared Function Beiname(datei As String) As String
            Return Path.Combine(Path.GetDirectoryName(datei), "." & Path.GetFileName(datei) & ".werte.xml")
        End Function

        Private Shared Function Stempel(datei As String) As String
            Dim fi As New FileInfo(datei)
            Return fi.Length & ":" & fi.LastWriteTimeUtc.Ticks
        End Function

        ''' <summary>Writes the sidecar of a file that has just been written.</summary>
        Friend Sub Speichern(datei As String)
            Setzen("Datei", "Stempel", Stempel(datei))
            _t.WriteXml(Beiname(datei), XmlWriteMode.WriteSchema)
        End Sub

        Friend Shared Function Laden(datei As String) As Werte
            Dim w As New Werte
            Dim b = Beiname(datei)
            If File.Exists(b) Then
                Dim t As New DataTable
                Using s = File.OpenRead(b)
                    t.ReadXml(s)
                End Using
                w._t.Merge(t)
                If w.Lesen("Datei", "Stempel") = Stempel(datei) Then Return w
                w._t.Clear()
            End If
            w.OoxmlLesen(datei)
            Return w
        End Function

        ''' <summary>A file's bytes at its new place: a copy of the file it came from, or the given text.</summary>
        Friend Shared Sub Ablegen(quelle As String, ziel As String, text As String)
            If String.IsNullOrEmpty(quelle) Then
                File.WriteAllText(ziel, text)
            ElseIf Not String.Equals(Path.GetFullPath(quelle), ziel, StringComparison.Ordinal) Then
                File.Copy(quelle, ziel, True)
            End If
        End Sub

        ''' <summary>
        ''' Puts bookmarks, their texts and document variables into a Word Open XML file (.docx ...), where Word keeps
        ''' them: a bookmark's start and end, the text between them (when both sit in one paragraph) and w:docVars.
        ''' </summary>
        Friend Sub InDocxSchreiben(datei As String)
            ' A .doc or .dot file is only copied, so its bookmarks and variables live only in the
            ' sidecar file and not in the document itself.
            If Not Array.Exists({".docx", ".docm", ".dotx", ".dotm"}, Function(e) e = Path.GetExtension(datei).ToLowerInvariant()) Then Return
            Try
                Using zip = ZipFile.Open(datei, ZipArchiveMode.Update)
                    Dim vorhanden As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                    ' the body last: it gets the bookmarks that no part holds yet
                    For Each e In zip.Entries.OrderBy(Function(z) z.FullName = "word/document.xml").ToArray()
                        Dim n = e.FullName
                        If n = "word/settings.xml" Then
                            Teil(e, AddressOf VariablenSchreiben)
                        ElseIf n = "word/document.xml" OrElse n Like "word/header*.xml" OrElse n Like "word/footer*.xml" Then
                            Teil(e, Sub(x, ns) TextmarkenSchreiben(x, ns, vorhanden))
                        End If
                    Next
                End Using
            Catch ex As InvalidDataException
            End Try
        End Sub

        Private Shared Sub Teil(e As ZipArchiveEntry, aendern As Action(Of XmlDocument, XmlNamespaceManager))
            Dim x As New XmlDocument With {.PreserveWhitespace = True}
            Using s = e.Open()
                x.Load(s)
            End Using
            Dim ns As New XmlNamespaceManager(x.NameTable)
            ns.AddNamespace("w", W)
            aendern(x, ns)
            Using s = e.Open()
                s.SetLength(0)
                Using xw = XmlWriter.Create(s, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
                    x.Save(xw)
                End Using
            End Using
        End Sub

        Private Sub VariablenSchreiben(x As XmlDocument, ns As XmlNamespaceManager)
            Dim vars = x.DocumentElement.SelectSingleNode("w:docVars", ns)
            If vars Is Nothing Then
                If Namen("Variable").Count = 0 Then Return
                vars = x.CreateElement("w", "docVars", W)
                ' docVars stands before these in w:settings
                Dim danach = {"rsids", "mathPr", "attachedSchema", "themeFontLang", "clrSchemeMapping", "doNotIncludeSubdocsInStats",
                    "doNotAutoCompressPictures", "forceUpgrade", "captions", "readModeInkLockDown", "smartTagType", "schemaLibrary",
                    "shapeDefaults", "doNotEmbedSmartTags", "decimalSymbol", "listSeparator"}
                Dim vor = x.DocumentElement.ChildNodes.Cast(Of XmlNode).FirstOrDefault(Function(c) danach.Contains(c.LocalName))
                x.DocumentElement.InsertBefore(vars, vor)
            End If
            vars.RemoveAll()
            For Each name In Namen("Variable")
                Dim v = x.CreateElement("w", "docVar", W)
                v.SetAttribute("name", W, name)
                v.SetAttribute("val", W, Lesen("Variable", name))
                vars.AppendChild(v)
            Next
        End Sub

        Private Sub TextmarkenSchreiben(x As XmlDocument, ns As XmlNamespaceManager, vorhanden As HashSet(Of String))
            Dim marken = x.SelectNodes("//w:bookmarkStart", ns).Cast(Of XmlElement).ToList()
            vorhanden.UnionWith(marken.Select(Function(b) b.GetAttribute("name", W)))
            If x.DocumentElement.LocalName = "document" Then
                ' a bookmark added (Bookmarks.Add) that no part holds: where the selection is, at the start of the first paragraph
                Dim p = x.SelectSingleNode("w:document/w:body/w:p", ns)
                Dim id = marken.Select(Function(b) CInt(Val(b.GetAttribute("id", W)))).DefaultIfEmpty(0).Max()
                For Each name In Namen("Textmarke").Where(Function(m) Not vorhanden.Contains(m))
                    id += 1
                    Dim st = x.CreateElement("w", "bookmarkStart", W)
                    st.SetAttribute("id", W, id)
                    st.SetAttribute("name", W, name)
                    Dim ende = x.CreateElement("w", "bookmarkEnd", W)
                    ende.SetAttribute("id", W, id)
                    p.InsertAfter(ende, p.SelectSingleNode("w:pPr", ns))
                    p.InsertAfter(st, p.SelectSingleNode("w:pPr", ns))
                Next
            End If
            For Each st As XmlElement In x.SelectNodes("//w:bookmarkStart", ns).Cast(Of XmlElement).ToList()
                Dim name = st.GetAttribute("name", W)
                If name.StartsWith("_") Then Continue For
                Dim ende = CType(x.SelectSingleNode("//w:bookmarkEnd[@w:id='" & st.GetAttribute("id", W) & "']", ns), XmlElement)
                If Not Hat("Textmarke", name) Then
                    st.ParentNode.RemoveChild(st)
                    If ende IsNot Nothing Then ende.ParentNode.RemoveChild(ende)
                    Continue For
                End If
                If ende Is Nothing OrElse ende.ParentNode IsNot st.ParentNode Then Continue For
                Dim zwischen As New List(Of XmlNode)
                Dim n = st.NextSibling
                While n IsNot ende
                    If n.LocalName <> "bookmarkStart" AndAlso n.LocalName <> "bookmarkEnd" Then zwischen.Add(n)
                    n = n.NextSibling
                End While
                Dim text = Lesen("Textmarke", name)
                If String.Concat(zwischen.SelectMany(Function(z) z.SelectNodes(".//w:t", ns).Cast(Of XmlNode)).Select(Function(t) t.InnerText)) = text Then Continue For
                Dim r = x.CreateElement("w", "r", W)
                Dim rPr = zwischen.Select(Function(z) z.SelectSingleNode("w:rPr", ns)).FirstOrDefault(Function(p) p IsNot Nothing)
                If rPr IsNot Nothing Then r.AppendChild(rPr.CloneNode(True))
                ' Line ends become w:br line breaks inside one run, whereas Word makes a new
                ' paragraph for each vbCr in a range's text.
                Dim zeilen = text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
                For i = 0 To zeilen.Length - 1
                    If i > 0 Then r.AppendChild(x.CreateElement("w", "br", W))
                    Dim t = x.CreateElement("w", "t", W)
                    t.SetAttribute("space", "http://www.w3.org/XML/1998/namespace", "preserve")
                    t.InnerText = zeilen(i)
                    r.AppendChild(t)
                Next
                For Each z In zwischen
                    st.ParentNode.RemoveChild(z)
                Next
                ende.ParentNode.InsertBefore(r, ende)
            Next
        End Sub

        Private Sub OoxmlLesen(datei As String)
            If Not Array.Exists({".docx", ".docm", ".dotx", ".dotm", ".xlsx", ".xlsm"}, Function(e) e = Path.GetExtension(datei).ToLowerInvariant()) Then Return
            Try
                Using zip = ZipFile.OpenRead(datei)
                    For Each e In zip.Entries
                        Dim n = e.FullName
                        If n = "xl/workbook.xml" Then
                            Using r = XmlReader.Create(e.Open())
                                While r.ReadToFollowing("sheet", "http://schemas.openxmlformats.org/spreadsheetml/2006/main")
                                    Setzen("Blatt", CStr(Namen("Blatt").Count + 1), r.GetAttribute("name"))
                                End While
                            End Using
                        ElseIf n = "word/settings.xml" Then
                            Using r = XmlReader.Create(e.Open())
                                While r.ReadToFollowing("docVar", W)
                                    Setzen("Variable", r.GetAttribute("name", W), r.GetAttribute("val", W))
                                End While
                            End Using
                        ElseIf n = "word/document.xml" OrElse n Like "word/header*.xml" OrElse n Like "word/footer*.xml" Then
                            TextmarkenLesen(e)
                        End If
                    Next
                End Using
            Catch ex As InvalidDataException
            End Try
        End Sub

        ''' <summary>Each bookmark (hidden ones, "_...", left out) with the text between its start and end.</summary>
        Private Sub TextmarkenLesen(e As ZipArchiveEntry)
            Dim offen As New Dictionary(Of String, String)
            Dim imText = False
            Using r = XmlReader.Create(e.Open())
                While r.Read()
                    If r.NodeType = XmlNodeType.Element AndAlso r.NamespaceURI = W Then
                        Select Case r.LocalName
                            Case "bookmarkStart"
                                Dim name = r.GetAttribute("name", W)
                                If Not name.StartsWith("_") Then
                                    offen(r.GetAttribute("id", W)) = name
                                    Setzen("Textmarke", name, "")
                                End If
                            Case "bookmarkEnd"
                                offen.Remove(r.GetAttribute("id", W))
                            Case "t"
                                imText = Not r.IsEmptyElement
                        End Select
                    ElseIf r.NodeType = XmlNodeType.EndElement Then
                        imText = False
                    ElseIf imText AndAlso (r.NodeType = XmlNodeType.Text OrElse r.NodeType = XmlNodeType.SignificantWhitespace OrElse r.NodeType = XmlNodeType.Whitespace) Then
                        For Each name In offen.Values
                            Setzen("Textmarke", name, Lesen("Textmarke", name) & r.Value)
                        Next
                    End If
                End While
            End Using
        End Sub
    End Class

End Namespace
