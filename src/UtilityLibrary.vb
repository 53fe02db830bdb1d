' UtilityLibrary (non-control part): reads a delimited text file into a DataSet.
Namespace Global.UtilityLibrary

    Public Class CSVDataAdapter
        Private m_Datei As String
        Private m_Kopfzeile As Boolean
        ''' <summary>
        ''' Separator between fields; Zerlegen treats it as a separator only outside double quotes.
        ''' </summary>
        Private m_Trenner As Char

        Public Sub New(ByVal filename As String, ByVal hasHeader As Boolean, ByVal separator As Char)
            m_Datei = filename
            m_Kopfzeile = hasHeader
            m_Trenner = separator
        End Sub

        ''' <summary>
        ''' Adds one table with the file's rows; with a header line its fields name the columns,
        ''' otherwise they are Column1, Column2 ... Fields may be quoted with double quotes.
        ''' </summary>
        Public Function Fill(ByVal ds As DataSet) As Integer
            ' The table is named after the file without folder or extension: "C:\daten\kunden.csv"
            ' gives "kunden".
            Dim dt As New DataTable(IO.Path.GetFileNameWithoutExtension(m_Datei))
            Dim anzahl As Integer = 0
            ' Encoding.Default is the system code page, but with the last argument True a byte
            ' order mark at the start of the file picks the encoding instead.
            Using sr As New IO.StreamReader(m_Datei, System.Text.Encoding.Default, True)
                Dim erste As Boolean = True
                Do While sr.Peek >= 0
                    Dim zeile As String = sr.ReadLine()
                    ' Only truly empty lines are skipped; a line of spaces still counts as a line.
                    ' The first line that is not skipped fixes the first set of columns.
                    If zeile = "" Then Continue Do
                    Dim felder As List(Of String) = Zerlegen(zeile)
                    If erste Then
                        For i As Integer = 0 To felder.Count - 1
                            Dim name As String = If(m_Kopfzeile, felder(i).Trim, "")
                            ' Empty or repeated header names fall back to their position: the
                            ' header "Name;;Name" gives Name, Column2, Column3.
                            If name = "" OrElse dt.Columns.Contains(name) Then name = "Column" & (i + 1).ToString
                            dt.Columns.Add(name, GetType(String))
                        Next
                        erste = False
                        ' With a header the first line gives no row. Without one it falls through
                        ' and becomes the first data row.
                        If m_Kopfzeile Then Continue Do
                    End If
                    ' A later line with more fields adds columns numbered after the current count.
                    ' A shorter line leaves its trailing cells DBNull.
                    Do While dt.Columns.Count < felder.Count
                        dt.Columns.Add("Column" & (dt.Columns.Count + 1).ToString, GetType(String))
                    Loop
                    Dim r As DataRow = dt.NewRow
                    For i As Integer = 0 To felder.Count - 1
                        r(i) = felder(i)
                    Next
                    dt.Rows.Add(r)
                    anzahl += 1
                Loop
            End Using
            ' The table is added only after the whole file has been read, so a read error leaves
            ' ds unchanged.
            ds.Tables.Add(dt)
            ' Counts data rows only; a header line and skipped empty lines are not counted.
            Return anzahl
        End Function

        ''' <summary>
        ''' Fill passes one line at a time, so a quoted field cannot span lines. An unclosed quote
        ''' takes in the rest of the line, separators included.
        ''' </summary>
        Private Function Zerlegen(ByVal zeile As String) As List(Of String)
            Dim felder As New List(Of String)
            Dim sb As New System.Text.StringBuilder
            Dim inQuotes As Boolean = False
            Dim i As Integer = 0
            Do While i < zeile.Length
                Dim c As Char = zeile(i)
                If inQuotes Then
                    If c = """"c Then
                        ' Inside quotes a doubled quote stands for one literal quote: "a""b" gives
                        ' a"b.
                        If i + 1 < zeile.Length AndAlso zeile(i + 1) = """"c Then
                            sb.Append(c)
                            i += 1
                        Else
                            inQuotes = False
                        End If
                    Else
                        sb.Append(c)
                    End If
                ElseIf c = """"c Then
                    ' A quote may also open in the middle of a field and only switches the mode.
                    ' For a"b;c"d the separator is inside the quotes, so the whole line gives the
                    ' single field ab;cd.
                    inQuotes = True
                ElseIf c = m_Trenner Then
                    felder.Add(sb.ToString)
                    sb.Length = 0
                Else
                    sb.Append(c)
                End If
                i += 1
            Loop
            ' The last field is always added, so "a;" gives two fields, the second empty, and a
            ' line without separators gives one field.
            felder.Add(sb.ToString)
            Return felder
        End Function
    End Class

End Namespace
