' Maps one row of the Tempdokumentinfo_wert table to typed SqlTypes fields and moves it to and
' from the database through stored procedures. Each method builds a SqlCommand for a named
' procedure and binds fields as parameters. It either opens the inherited connection itself or
' joins the provider's pending transaction, then runs the command and reads the @iErrorCode
' output. Any non-zero code is raised as an exception, and cleanup happens in Finally. Callers set
' the properties before calling Insert, Update, Delete or SelectOne, and Insert and SelectOne
' write results back into the same fields.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' Row object for one table: the private fields below hold the column values, and every
    ''' stored-procedure method reads its inputs from them. The connection, the local-or-shared
    ''' flag, the connection provider and m_iErrorCode are not declared here, so they come from
    ''' clsDBInteractionBase.
    ''' </summary>
    Public Class clsTempdokumentinfo_wert
        Inherits clsDBInteractionBase


#Region "Stored Procedure Methods"
        Public Overrides Function Insert() As Boolean

            Dim cmCommand As New SqlCommand
            cmCommand.CommandText = "dbo.[pr_Tempdokumentinfo_wert_Insert]"
            cmCommand.CommandType = CommandType.StoredProcedure
            cmCommand.Connection = m_scoMainConnection

            Try
                ' The SqlParameter arguments are name, type, size, direction, nullable flag,
                ' precision, scale, source column (empty, since no DataRow is involved), row
                ' version and value. The value is the SqlTypes field itself, so a field holding
                ' Null is sent as database NULL. VarChar values longer than the given Size (255
                ' here) are cut to that length when sent.
                cmCommand.Parameters.Add(New SqlParameter("@sinhalt", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sInhalt))
                cmCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, False, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
                cmCommand.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
                cmCommand.Parameters.Add(New SqlParameter("@baktiv1", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv1))
                cmCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
                cmCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
                cmCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
                cmCommand.Parameters.Add(New SqlParameter("@idokumentinformationnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentinformationnr))
                cmCommand.Parameters.Add(New SqlParameter("@sdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sDokumentid))
                cmCommand.Parameters.Add(New SqlParameter("@ivorlagenfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iVorlagenfeldnr))
                cmCommand.Parameters.Add(New SqlParameter("@idokumentinfonr", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentinfonr))
                ' Every procedure in this class reports its status through this output; 0 means
                ' success, and any other value is turned into an exception below.
                cmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                ' A connection created by this object is opened and closed per call. A shared
                ' connection belongs to the provider: it is expected to be open already and is
                ' only attached to the current transaction if one is pending, so this call commits
                ' or rolls back with the caller's other work.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmCommand.ExecuteNonQuery()

                ' The output Value is cast to SqlInt32, then to Integer and wrapped again. If the
                ' procedure left the output NULL, CInt would throw, and the Catch below would wrap
                ' that throw.
                m_iDokumentinfonr = New SqlInt32(CInt(CType(cmCommand.Parameters("@idokumentinfonr").Value, SqlInt32)))
                m_iErrorCode = New SqlInt32(CInt(CType(cmCommand.Parameters("@iErrorCode").Value, SqlInt32)))

                ' This throw is inside the Try, so the Catch wraps it again. The caller sees the
                ' outer "Insert::Error occured" message, and the error code appears in
                ' InnerException.Message.
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New System.Exception("Stored Procedure 'pr_Tempdokumentinfo_wert_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch objException As Exception
                ' Every failure, including database exceptions and the error-code check, comes out
                ' as a plain System.Exception with the original kept as InnerException. Callers
                ' that need the SQL error number must look at the inner exception.
                Throw New System.Exception("clsTempdokumentinfo_wert::Insert::Error occured.", objException)
            Finally
                ' Runs on success and on failure. Only a locally created connection is closed, so
                ' a shared connection stays open for the provider's transaction, and the command
                ' is always disposed.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmCommand.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Rewrites the row identified by m_iDokumentinfonr with all current field values. The key
        ''' must already be set, for example by Insert, SelectOne or the iDokumentinfonr property.
        ''' Fields left at their default Null values are written as NULL, so load the row first if
        ''' only some columns should change.
        ''' </summary>
        Public Overrides Function Update() As Boolean

            Dim cmCommand As New SqlCommand
            cmCommand.CommandText = "dbo.[pr_Tempdokumentinfo_wert_Update]"
            cmCommand.CommandType = CommandType.StoredProcedure
            cmCommand.Connection = m_scoMainConnection

            Try
                ' The key is the only input marked non-nullable; together with @baktiv it matches
                ' the two properties whose setters reject Null.
                cmCommand.Parameters.Add(New SqlParameter("@idokumentinfonr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentinfonr))
                cmCommand.Parameters.Add(New SqlParameter("@sinhalt", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sInhalt))
                cmCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, False, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
                cmCommand.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
                cmCommand.Parameters.Add(New SqlParameter("@baktiv1", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv1))
                cmCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
                cmCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
                cmCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
                cmCommand.Parameters.Add(New SqlParameter("@idokumentinformationnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentinformationnr))
                cmCommand.Parameters.Add(New SqlParameter("@sdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sDokumentid))
                cmCommand.Parameters.Add(New SqlParameter("@ivorlagenfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iVorlagenfeldnr))
                cmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmCommand.ExecuteNonQuery()

                ' Only the error code comes back from an update; no field on this object is
                ' refreshed, so database-side changes such as timestamps are not visible until
                ' SelectOne is called.
                m_iErrorCode = New SqlInt32(CInt(CType(cmCommand.Parameters("@iErrorCode").Value, SqlInt32)))

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New System.Exception("Stored Procedure 'pr_Tempdokumentinfo_wert_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch objException As Exception

                Throw New System.Exception("clsTempdokumentinfo_wert::Update::Error occured.", objException)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmCommand.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Calls a procedure with the new value (m_iDokumentinformationnr) and the previous value
        ''' (m_iDokumentinformationnrOld) of dokumentinformationnr, and nothing else. Which rows
        ''' change is decided entirely by the procedure. This is the only method that sends the Old
        ''' field, so set both fields before calling.
        ''' </summary>
        Public Function UpdateAllWdokumentinformationnrLogic() As Boolean

            Dim cmCommand As New SqlCommand
            cmCommand.CommandText = "dbo.[pr_Tempdokumentinfo_wert_UpdateAllWdokumentinformationnrLogic]"
            cmCommand.CommandType = CommandType.StoredProcedure
            cmCommand.Connection = m_scoMainConnection

            Try
                cmCommand.Parameters.Add(New SqlParameter("@idokumentinformationnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentinformationnr))
                ' Marked nullable, unlike the new value above; an unset Old field is sent as NULL.
                cmCommand.Parameters.Add(New SqlParameter("@idokumentinformationnrOld", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentinformationnrOld))
                cmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmCommand.ExecuteNonQuery()

                ' As in Update, no row data comes back; only the status code is read.
                m_iErrorCode = New SqlInt32(CInt(CType(cmCommand.Parameters("@iErrorCode").Value, SqlInt32)))

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New System.Exception("Stored Procedure 'pr_Tempdokumentinfo_wert_UpdateAllWdokumentinformationnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch objException As Exception

                Throw New System.Exception("clsTempdokumentinfo_wert::UpdateAllWdokumentinformationnrLogic::Error occured.", objException)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmCommand.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Deletes the row whose key is in m_iDokumentinfonr. The fields on this object are left
        ''' unchanged afterwards, so calling Update or Delete again would target a key that no
        ''' longer exists.
        ''' </summary>
        Public Overrides Function Delete() As Boolean

            Dim cmCommand As New SqlCommand
            cmCommand.CommandText = "dbo.[pr_Tempdokumentinfo_wert_Delete]"
            cmCommand.CommandType = CommandType.StoredProcedure
            cmCommand.Connection = m_scoMainConnection

            Try
                cmCommand.Parameters.Add(New SqlParameter("@idokumentinfonr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentinfonr))
                cmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                cmCommand.ExecuteNonQuery()

                ' A procedure that finds no matching row still succeeds here unless it sets a
                ' non-zero error code.
                m_iErrorCode = New SqlInt32(CInt(CType(cmCommand.Parameters("@iErrorCode").Value, SqlInt32)))

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New System.Exception("Stored Procedure 'pr_Tempdokumentinfo_wert_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch objException As Exception

                Throw New System.Exception("clsTempdokumentinfo_wert::Delete::Error occured.", objException)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmCommand.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Loads the row with key m_iDokumentinfonr into a DataTable and, if a row is found, copies
        ''' its columns into the fields. Both the table and the fields are results, and callers may
        ''' use either. When no row matches, the table is empty and every field keeps its previous
        ''' value, so check Rows.Count before trusting the fields.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable

            Dim cmCommand As New SqlCommand
            Dim dtResult As New DataTable("Tempdokumentinfo_wert")
            ' The adapter wraps the same command object, so the parameters and the transaction set
            ' below apply to Fill.
            Dim daAdapter As New SqlDataAdapter(cmCommand)

            cmCommand.CommandText = "dbo.[pr_Tempdokumentinfo_wert_SelectOne]"
            cmCommand.CommandType = CommandType.StoredProcedure
            cmCommand.Connection = m_scoMainConnection

            Try
                cmCommand.Parameters.Add(New SqlParameter("@idokumentinfonr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentinfonr))
                cmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill runs the procedure and reads the whole result set. The output parameter is
                ' read only after that, because ADO.NET fills output parameters only once the
                ' reader has been closed, which Fill does.
                daAdapter.Fill(dtResult)

                Me.m_iErrorCode = New SqlInt32(CInt(CType(cmCommand.Parameters("@iErrorCode").Value, SqlInt32)))

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New System.Exception("Stored Procedure 'pr_Tempdokumentinfo_wert_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' Only the first row is copied; a key lookup is expected to return at most one.
                If dtResult.Rows.Count > 0 Then

                    m_iDokumentinfonr = CType(dtResult.Rows(0)("dokumentinfonr"), System.Int32)

                    ' Each nullable column follows the same pattern: DBNull becomes the matching
                    ' SqlTypes Null, and otherwise the CLR value is cast and widened implicitly
                    ' into the SqlTypes field. For example, a NULL mandantnr becomes
                    ' SqlInt32.Null, and a value of 7 becomes SqlInt32 7.
                    If dtResult.Rows(0)("inhalt") Is System.DBNull.Value Then
                        Me.m_sInhalt = System.Data.SqlTypes.SqlString.Null
                    Else
                        m_sInhalt = CType(dtResult.Rows(0)("inhalt"), System.String)
                    End If

                    m_bAktiv = CType(dtResult.Rows(0)("aktiv"), System.Boolean)

                    If dtResult.Rows(0)("mandantnr") Is System.DBNull.Value Then
                        Me.m_iMandantnr = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iMandantnr = CType(dtResult.Rows(0)("mandantnr"), System.Int32)
                    End If

                    If dtResult.Rows(0)("aktiv1") Is System.DBNull.Value Then
                        Me.m_bAktiv1 = System.Data.SqlTypes.SqlBoolean.Null
                    Else
                        m_bAktiv1 = CType(dtResult.Rows(0)("aktiv1"), System.Boolean)
                    End If

                    If dtResult.Rows(0)("erstellt_am") Is System.DBNull.Value Then
                        Me.m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                    Else
                        m_daErstellt_am = CType(dtResult.Rows(0)("erstellt_am"), System.DateTime)
                    End If

                    If dtResult.Rows(0)("mutiert_am") Is System.DBNull.Value Then
                        Me.m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                    Else
                        m_daMutiert_am = CType(dtResult.Rows(0)("mutiert_am"), System.DateTime)
                    End If

                    If dtResult.Rows(0)("mutierer") Is System.DBNull.Value Then
                        Me.m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iMutierer = CType(dtResult.Rows(0)("mutierer"), System.Int32)
                    End If

                    If dtResult.Rows(0)("dokumentinformationnr") Is System.DBNull.Value Then
                        Me.m_iDokumentinformationnr = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iDokumentinformationnr = CType(dtResult.Rows(0)("dokumentinformationnr"), System.Int32)
                    End If

                    If dtResult.Rows(0)("dokumentid") Is System.DBNull.Value Then
                        Me.m_sDokumentid = System.Data.SqlTypes.SqlString.Null
                    Else
                        m_sDokumentid = CType(dtResult.Rows(0)("dokumentid"), System.String)
                    End If

                    If dtResult.Rows(0)("vorlagenfeldnr") Is System.DBNull.Value Then
                        Me.m_iVorlagenfeldnr = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iVorlagenfeldnr = CType(dtResult.Rows(0)("vorlagenfeldnr"), System.Int32)
                    End If

                End If

                ' Returned after the fields are filled, so the table and the object hold the same
                ' row data.
                Return dtResult

            Catch objException As Exception

                Throw New System.Exception("clsTempdokumentinfo_wert::SelectOne::Error occured.", objException)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmCommand.Dispose()
                ' The adapter is disposed along with the command on every path; the returned
                ' DataTable is independent of both.
                daAdapter.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Returns every row the procedure yields as a DataTable. Unlike SelectOne, nothing is
        ''' copied into the fields, so this object's state is unchanged apart from m_iErrorCode.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable

            Dim cmCommand As New SqlCommand
            Dim dtResult As New DataTable("Tempdokumentinfo_wert")
            Dim daAdapter As New SqlDataAdapter(cmCommand)
            cmCommand.CommandText = "dbo.[pr_Tempdokumentinfo_wert_SelectAll]"
            cmCommand.CommandType = CommandType.StoredProcedure
            cmCommand.Connection = m_scoMainConnection

            Try
                ' The status output is the only parameter; the procedure takes no filter.
                cmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                daAdapter.Fill(dtResult)

                m_iErrorCode = New SqlInt32(CInt(CType(cmCommand.Parameters("@iErrorCode").Value, SqlInt32)))

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New System.Exception("Stored Procedure 'pr_Tempdokumentinfo_wert_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return dtResult

            Catch objException As Exception

                Throw New System.Exception("clsTempdokumentinfo_wert::SelectAll::Error occured.", objException)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmCommand.Dispose()
                daAdapter.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Returns the rows the procedure selects for the current m_iDokumentinformationnr, as a
        ''' DataTable. As with SelectAll, the fields are not filled from the result.
        ''' </summary>
        Public Function SelectAllWdokumentinformationnrLogic() As DataTable

            Dim cmCommand As New SqlCommand
            Dim dtResult As New DataTable("Tempdokumentinfo_wert")
            Dim daAdapter As New SqlDataAdapter(cmCommand)
            cmCommand.CommandText = "dbo.[pr_Tempdokumentinfo_wert_SelectAllWdokumentinformationnrLogic]"
            cmCommand.CommandType = CommandType.StoredProcedure
            cmCommand.Connection = m_scoMainConnection

            Try
                ' Marked nullable, so an unset field is sent as NULL; how the procedure treats
                ' NULL is decided there.
                cmCommand.Parameters.Add(New SqlParameter("@idokumentinformationnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentinformationnr))
                cmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill comes first so that @iErrorCode is available on the next line.
                daAdapter.Fill(dtResult)

                m_iErrorCode = New SqlInt32(CInt(CType(cmCommand.Parameters("@iErrorCode").Value, SqlInt32)))

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New System.Exception("Stored Procedure 'pr_Tempdokumentinfo_wert_SelectAllWdokumentinformationnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return dtResult

            Catch objException As Exception

                Throw New System.Exception("clsTempdokumentinfo_wert::SelectAllWdokumentinformationnrLogic::Error occured.", objException)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmCommand.Dispose()
                daAdapter.Dispose()
            End Try

        End Function

#End Region


#Region "Table Column Properties"

        ''' <summary>
        ''' Column values in SqlTypes so that database NULL can be held as the type's Null state.
        ''' Each field starts as Null until it is set, and procedure parameters pass these values
        ''' straight through.
        ''' </summary>
        Private m_bAktiv As SqlTypes.SqlBoolean
        Private m_bAktiv1 As SqlTypes.SqlBoolean
        Private m_daMutiert_am As SqlTypes.SqlDateTime
        Private m_daErstellt_am As SqlTypes.SqlDateTime
        Private m_iMutierer As SqlTypes.SqlInt32
        Private m_iDokumentinformationnr As SqlTypes.SqlInt32
        ''' <summary>
        ''' Not a column. It carries the previous dokumentinformationnr for
        ''' UpdateAllWdokumentinformationnrLogic, and no other method reads or sets it.
        ''' </summary>
        Private m_iDokumentinformationnrOld As SqlTypes.SqlInt32
        Private m_iVorlagenfeldnr As SqlTypes.SqlInt32
        Private m_iMandantnr As SqlTypes.SqlInt32
        ''' <summary>
        ''' Row key. It is set by Insert from the procedure output, by SelectOne from the loaded
        ''' row, or by the caller, and it is sent by Update, Delete and SelectOne.
        ''' </summary>
        Private m_iDokumentinfonr As SqlTypes.SqlInt32
        ''' <summary>
        ''' Sent as VarChar(22); longer values are cut to that size when sent.
        ''' </summary>
        Private m_sDokumentid As SqlTypes.SqlString
        Private m_sInhalt As SqlTypes.SqlString


        ''' <summary>
        ''' Key property: the setter rejects Null with ArgumentOutOfRangeException, so a key once
        ''' set can be changed but not cleared.
        ''' </summary>
        Public Property iDokumentinfonr() As SqlTypes.SqlInt32
            Get
                Return m_iDokumentinfonr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                If Value.IsNull Then
                    Throw New System.ArgumentOutOfRangeException("iDokumentinfonr", "iDokumentinfonr can't be NULL")
                End If

                m_iDokumentinfonr = Value
            End Set
        End Property

        ''' <summary>
        ''' No length check; values over 255 characters are cut to the parameter size when Insert or
        ''' Update sends them.
        ''' </summary>
        Public Property sInhalt() As SqlTypes.SqlString
            Get
                Return m_sInhalt
            End Get
            Set(ByVal Value As SqlTypes.SqlString)

                m_sInhalt = Value
            End Set
        End Property

        Public Property bAktiv() As SqlTypes.SqlBoolean
            Get
                Return m_bAktiv
            End Get
            Set(ByVal Value As SqlTypes.SqlBoolean)

                If Value.IsNull Then
                    Throw New System.ArgumentOutOfRangeException("bAktiv", "bAktiv can't be NULL")
                End If

                m_bAktiv = Value
            End Set
        End Property

        Public Property iMandantnr() As SqlTypes.SqlInt32
            Get
                Return m_iMandantnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                m_iMandantnr = Value
            End Set
        End Property

        ''' <summary>
        ''' Unlike bAktiv, this flag accepts Null and is written as NULL when unset.
        ''' </summary>
        Public Property bAktiv1() As SqlTypes.SqlBoolean
            Get
                Return m_bAktiv1
            End Get
            Set(ByVal Value As SqlTypes.SqlBoolean)

                m_bAktiv1 = Value
            End Set
        End Property

        ''' <summary>
        ''' Creation timestamp, taken as given: nothing in this class fills it in, so Insert writes
        ''' NULL unless the caller sets it.
        ''' </summary>
        Public Property daErstellt_am() As SqlTypes.SqlDateTime
            Get
                Return m_daErstellt_am
            End Get
            Set(ByVal Value As SqlTypes.SqlDateTime)

                m_daErstellt_am = Value
            End Set
        End Property

        ''' <summary>
        ''' Change timestamp; like daErstellt_am, it is sent exactly as set, and Update does not
        ''' refresh it from the database.
        ''' </summary>
        Public Property daMutiert_am() As SqlTypes.SqlDateTime
            Get
                Return m_daMutiert_am
            End Get
            Set(ByVal Value As SqlTypes.SqlDateTime)

                m_daMutiert_am = Value
            End Set
        End Property

        ''' <summary>
        ''' Changing user number, sent with Insert and Update and left Null unless the caller sets
        ''' it.
        ''' </summary>
        Public Property iMutierer() As SqlTypes.SqlInt32
            Get
                Return m_iMutierer
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                m_iMutierer = Value
            End Set
        End Property

        ''' <summary>
        ''' Used by three methods: it is written as a column by Insert and Update, used as the new
        ''' value in UpdateAllWdokumentinformationnrLogic, and used as the filter in
        ''' SelectAllWdokumentinformationnrLogic.
        ''' </summary>
        Public Property iDokumentinformationnr() As SqlTypes.SqlInt32
            Get
                Return m_iDokumentinformationnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                m_iDokumentinformationnr = Value
            End Set
        End Property

        ''' <summary>
        ''' Set this before UpdateAllWdokumentinformationnrLogic; no other method uses it, and
        ''' SelectOne never loads it.
        ''' </summary>
        Public Property iDokumentinformationnrOld() As SqlTypes.SqlInt32
            Get
                Return m_iDokumentinformationnrOld
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                m_iDokumentinformationnrOld = Value
            End Set
        End Property

        Public Property sDokumentid() As SqlTypes.SqlString
            Get
                Return m_sDokumentid
            End Get
            Set(ByVal Value As SqlTypes.SqlString)

                m_sDokumentid = Value
            End Set
        End Property

        ''' <summary>
        ''' Sent with Insert and Update; Null is allowed and is written as NULL.
        ''' </summary>
        Public Property iVorlagenfeldnr() As SqlTypes.SqlInt32
            Get
                Return m_iVorlagenfeldnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                m_iVorlagenfeldnr = Value
            End Set
        End Property

#End Region


    End Class
End Namespace
