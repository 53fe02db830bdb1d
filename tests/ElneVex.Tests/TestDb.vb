Imports ElneVex

''' <summary>
''' The tests run against the EDOKA database that .ci/services creates (ElneVex.connection names it), through the SQL Server stand-in on 127.0.0.1.
''' </summary>
Public Module TestDb
    ' The program's own connection file, as Sub Main reads it.
    Public ReadOnly ConnectionString As String = IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(EDOKAMain).Assembly.Location), "ElneVex.connection")).Trim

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
