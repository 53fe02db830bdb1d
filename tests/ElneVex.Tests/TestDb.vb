Imports ElneVex

''' <summary>
''' The tests run against the EDOKA database that .ci/services creates, through the SQL Server stand-in on 127.0.0.1.
''' </summary>
Public Module TestDb
    Public Const ConnectionString As String = "Data Source=127.0.0.1,1433;Initial Catalog=edoka;User ID=edoka;Password=edoka;Encrypt=false"

    Public Sub Init()
        Globals.sConnectionString = ConnectionString
        Globals.conn.sConnectionString = ConnectionString
    End Sub

    Public Function Scalar(ByVal sql As String, ParamArray values() As Object) As Object
        Using c As New SqlConnection(ConnectionString)
            c.Open()
            Dim cmd As New SqlCommand(sql, c)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Module
