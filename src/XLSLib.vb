' XLSLib: reads the first sheet of an Excel file (.xls or .xlsx) through ExcelDataReader.
Namespace Global.XLSLib

    Public Class clsXLSLib

        ''' <summary>
        ''' The first sheet as a table of strings; with hasHeader its first row names the columns,
        ''' otherwise they are Column1, Column2 ...
        ''' </summary>
        Public Function Get_Excel(ByVal filename As String, ByVal hasHeader As Boolean) As DataTable
            ' The table is named after the file name without its extension, so
            ' "C:\data\kunden.xlsx" gives a table named "kunden".
            Dim dt As New DataTable(IO.Path.GetFileNameWithoutExtension(filename))
            ' FileShare.ReadWrite lets the file be read while another program still has it open
            ' for writing.
            Using fs As New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                ' CreateReader picks the reader for .xls or .xlsx from the stream; only the first
                ' sheet is read, because NextResult is never called.
                Using reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(fs)
                    Dim erste As Boolean = True
                    Do While reader.Read()
                        If erste Then
                            ' The first row read fixes the column set, so any cells a later, wider
                            ' row has beyond it are dropped.
                            For i As Integer = 0 To reader.FieldCount - 1
                                Dim name As String = ""
                                If hasHeader AndAlso Not reader.IsDBNull(i) Then name = Convert.ToString(reader.GetValue(i)).Trim
                                ' An empty or duplicate header falls back to its position: headers
                                ' "Nr", "Nr" give the columns "Nr" and "Column2".
                                If name = "" OrElse dt.Columns.Contains(name) Then name = "Column" & (i + 1).ToString
                                dt.Columns.Add(name, GetType(String))
                            Next
                            erste = False
                            ' Without a header the first row is data too, so it falls through and
                            ' is added.
                            If hasHeader Then Continue Do
                        End If
                        Dim r As DataRow = dt.NewRow
                        Dim leer As Boolean = True
                        ' Min keeps rows that are shorter or longer than the column set in range.
                        For i As Integer = 0 To Math.Min(reader.FieldCount, dt.Columns.Count) - 1
                            If Not reader.IsDBNull(i) Then
                                r(i) = Convert.ToString(reader.GetValue(i))
                                leer = False
                            End If
                        Next
                        ' A row whose cells are all DBNull is dropped; a cell holding an empty
                        ' string still counts as content.
                        If Not leer Then dt.Rows.Add(r)
                    Loop
                End Using
            End Using
            Return dt
        End Function

    End Class

End Namespace
