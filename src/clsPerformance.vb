Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' Writes rows through stored procedures. Each call builds its own command and adapter on the
''' shared connection conn.scoDBConnection and disposes them before returning.
''' </summary>
Public Class clsPerformance
	''' <summary>
	''' Records msg together with MitarbeiterNr and the current time via dbo.sp_performance, but
	''' only while DoLog is True. Any exception is caught by one of the two handlers, so a failed
	''' entry never reaches the caller.
	''' </summary>
	Public Sub insert_entry(ByVal msg As String)

		If DoLog = False Then Exit Sub

        Try
            Dim cmd As New SqlCommand
            Dim newState As Integer
            Dim ds As New DataTable
            ' The adapter wraps cmd, so Fill below executes the stored procedure. ds only receives
            ' whatever rows the procedure returns and is not used afterwards.
            Dim al As New SqlDataAdapter(cmd)

            With cmd
                .CommandText = "dbo.sp_performance"
                .CommandType = CommandType.StoredProcedure
                .Connection = conn.scoDBConnection

                Try
                    ' Three parameters are bound: the employee number as Int, the message as
                    ' VarChar with a declared length of 1024, and Now as DateTime.
                    .Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MitarbeiterNr))
                    .Parameters.Add(New SqlParameter("@meldung", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, msg))
                    .Parameters.Add(New SqlParameter("@zeit", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Now))
                    ' If the connection is closed, Fill opens it for the call and leaves it in its
                    ' previous state afterwards, so callers need not open it first.
                    al.Fill(ds)
                Catch ex As Exception

                Finally
                    ' Both objects are disposed whether or not the procedure succeeded. The shared
                    ' connection itself is never closed here.
                    cmd.Dispose()
                    al.Dispose()
                End Try

            End With
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Performs the same write as insert_entry but is gated by Force_Watch_Message instead of
    ''' DoLog. This lets entries be recorded while DoLog is False.
    ''' </summary>
    Public Sub force_insert_entry(ByVal msg As String)

        If Force_Watch_Message = False Then Exit Sub

        Try
            Dim cmd As New SqlCommand
            Dim newState As Integer
            Dim ds As New DataTable
            Dim al As New SqlDataAdapter(cmd)

            With cmd
                .CommandText = "dbo.sp_performance"
                .CommandType = CommandType.StoredProcedure
                .Connection = conn.scoDBConnection

                Try
                    .Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MitarbeiterNr))
                    .Parameters.Add(New SqlParameter("@meldung", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, msg))
                    .Parameters.Add(New SqlParameter("@zeit", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Now))
                    al.Fill(ds)
                Catch ex As Exception

                Finally
                    cmd.Dispose()
                    al.Dispose()
                End Try

            End With
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Writes msg through dbo.sp_dokumentrestore. Unlike the two methods above, it is not gated by
    ''' a flag and it does not suppress errors.
    ''' </summary>
    Public Sub Insert_DocRestore(ByVal msg As String)

        Dim cmd As New SqlCommand
        Dim newState As Integer
        Dim ds As New DataTable
        Dim al As New SqlDataAdapter(cmd)

        With cmd
            .CommandText = "dbo.sp_dokumentrestore"
            .CommandType = CommandType.StoredProcedure
            .Connection = conn.scoDBConnection

            Try
                .Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MitarbeiterNr))
                .Parameters.Add(New SqlParameter("@meldung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, msg))
                ' @fnkt receives the value 1 on every call from this method. The message length is
                ' declared as 255 here rather than 1024.
                .Parameters.Add(New SqlParameter("@fnkt", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 1))
                al.Fill(ds)
            Catch ex As Exception
                ' The error is first shown to the user and then rethrown, wrapped with the
                ' procedure name, so the caller still sees the failure. The Finally block still
                ' disposes cmd and al.
                MsgBox(ex.Message)
                Throw New System.Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
            Finally
                cmd.Dispose()
                al.Dispose()
            End Try

        End With

    End Sub
End Class
