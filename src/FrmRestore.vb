''' <summary>
''' Form that restores a document by ID: if NeuesDokument is set, the document is deleted; otherwise
''' the saved row in SaveDocument is written back over the current database row. Callers set
''' DokumentID, NeuesDokument and SaveDocument before calling Restore_Dokument.
''' </summary>
Public Class FrmRestore
    Dim m_dokumentid As String
    Dim m_create As Boolean

    ''' <summary>
    ''' Only the first row is read, and its values are copied by column position, so its column
    ''' order must match the fetched table.
    ''' </summary>
    Public SaveDocument As New DataTable

    Public Property DokumentID() As String
        Get
            Return m_dokumentid
        End Get
        Set(ByVal Value As String)
            m_dokumentid = Value
        End Set
    End Property

    Public Property NeuesDokument() As Boolean
        Get
            Return m_create
        End Get
        Set(ByVal Value As Boolean)
            m_create = Value
        End Set
    End Property

    Public Function Restore_Dokument()
        Me.Refresh()
        ' For a newly created document, restoring means deleting it entirely.
        If NeuesDokument = True Then
            Dim o_dokument As New ElneVex.edokadb.clsDokument
            o_dokument.cpMainConnectionProvider = conn
            conn.OpenConnection()
            o_dokument.sDokumentid = DokumentID
            o_dokument.Delete()
            conn.CloseConnection(True)
            o_dokument.Dispose()
        Else
            Dim rowindex As Integer
            ' Clearing the tables too makes the fill below rebuild Tables(0) from scratch.
            DataSet1.Clear()
            DataSet1.Tables.Clear()
            SqlConnection1.ConnectionString = sConnectionString
            SqlSelectCommand1.Parameters("@dokumentid").Value = DokumentID
            SqlDataAdapter1.Fill(DataSet1)
            ' Requires the select to return at least one row.
            For rowindex = 0 To DataSet1.Tables(0).Rows(0).ItemArray.Length - 1
                Try
                    ' A column that fails to copy keeps its fetched value, and the loop continues.
                    DataSet1.Tables(0).Rows(0).Item(rowindex) = SaveDocument.Rows(0).Item(rowindex)
                Catch ex As Exception
                End Try
            Next rowindex
            SqlDataAdapter1.Update(DataSet1)
        End If
    End Function

    Private Sub FrmRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
