Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Namespace Sysadmin

    ''' <summary>
    ''' One table of the database, loaded by name into Tabledata and written back with a command
    ''' builder (the table needs a primary key). Fokus 0 loads the whole table; for a link table
    ''' Fokus 1 or 2 keeps the rows whose left (column 1) or right (column 2) key is aktivNr.
    ''' </summary>
    Public Class DomainTable

        Private m_Tabledata As New DataSet
        Private m_Connection As New SqlConnection
        Private m_Adapter As SqlDataAdapter
        Private m_Builder As SqlCommandBuilder

        Public Sub New(ByVal Tablename As String, ByVal Fokus As Integer, ByVal AktivNr As String)
            ' The name is joined into the SQL text, so only plain table names pass.
            If Tablename Is Nothing OrElse Not Regex.IsMatch(Tablename, "^[A-Za-z0-9_]+$") Then
                Throw New ArgumentException("Ungültiger Tabellenname: " & Tablename)
            End If
            m_Connection.ConnectionString = Globals.sConnectionString
            m_Adapter = New SqlDataAdapter("SELECT * FROM [" & Tablename & "]", m_Connection)
            m_Adapter.FillSchema(m_Tabledata, SchemaType.Source, Tablename)
            Dim tbl As DataTable = m_Tabledata.Tables(0)
            If tbl.Columns(0).AutoIncrement Then
                ' New rows get local keys below the stored ones; the database assigns the real key.
                tbl.Columns(0).AutoIncrementSeed = -1
                tbl.Columns(0).AutoIncrementStep = -1
            End If
            m_Builder = New SqlCommandBuilder(m_Adapter)
            If Fokus = 1 Or Fokus = 2 Then
                m_Adapter.SelectCommand.CommandText = "SELECT * FROM [" & Tablename & "] WHERE [" & tbl.Columns(Fokus).ColumnName & "] = @key"
                m_Adapter.SelectCommand.Parameters.AddWithValue("@key", AktivNr)
            End If
            m_Adapter.Fill(m_Tabledata, Tablename)
        End Sub

        Public ReadOnly Property Tabledata() As DataSet
            Get
                Return m_Tabledata
            End Get
        End Property

        ''' <summary>
        ''' Writes added, changed and deleted rows; an error is shown and gives False.
        ''' </summary>
        Public Function Save_Data() As Boolean
            Try
                m_Adapter.Update(m_Tabledata, m_Tabledata.Tables(0).TableName)
                Return True
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Adds a link row with the two keys, active and stamped with the current employee. Its own
        ''' key (column 0) comes from the key table when the column does not count itself.
        ''' </summary>
        Public Sub Insert_Bottom_Table(ByVal ColLeft As String, ByVal IdLeft As Integer, ByVal ColRight As String, ByVal IdRight As String)
            Dim tbl As DataTable = m_Tabledata.Tables(0)
            Dim row As DataRow = tbl.NewRow
            If Not tbl.Columns(0).AutoIncrement Then
                Dim key As New edokadb.clsMyKey_Tabelle
                key.cpMainConnectionProvider = Globals.conn
                row(0) = key.get_dbkey(tbl.TableName)
                key.Dispose()
            End If
            row(ColLeft) = IdLeft
            row(ColRight) = IdRight
            Dim col As DataColumn
            For Each col In tbl.Columns
                Select Case LCase(col.ColumnName)
                    Case "aktiv"
                        row(col) = True
                    Case "erstellt_am", "mutiert_am"
                        row(col) = Now
                    Case "mutierer"
                        row(col) = Globals.MitarbeiterNr
                    Case "mandantnr"
                        row(col) = Globals.MandantNr
                End Select
            Next
            tbl.Rows.Add(row)
        End Sub

        Public Sub dispose()
            m_Builder.Dispose()
            m_Adapter.Dispose()
            m_Connection.Dispose()
            m_Tabledata.Dispose()
        End Sub

    End Class

End Namespace
