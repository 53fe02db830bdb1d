' Maps one row of the kostenstelle table onto typed fields and moves it to and from SQL Server
' through dbo stored procedures, one procedure per operation. Callers set the properties and then
' call Insert, Update, Delete or an UpdateAllW* method, each of which binds the current field
' values as parameters. SelectOne reads a row by key and copies it back into the same fields; the
' SelectAll variants only return a DataTable. All methods share the base class's connection
' handling: a locally created connection is opened and closed around each call, otherwise the
' provider's pending transaction is attached. Every procedure reports an @iErrorCode output that
' must be 0, or the method throws.
Imports ElneVex.BusinessFacade
Imports System.Data.SqlClient
Namespace edokadb

    ''' <summary>
    ''' The connection fields m_scoMainConnection, m_bMainConnectionIsCreatedLocal and
    ''' m_cpMainConnectionProvider come from clsDBInteractionBase and are only read here, so they
    ''' must be prepared before any data method is called. m_iErrorCode is also inherited, and every
    ''' method overwrites it with the procedure's result.
    ''' </summary>
    Public Class clsKostenstelle
        Inherits clsDBInteractionBase

        ''' <summary>
        ''' The fields use SqlTypes structures so that each column can carry a database NULL through
        ''' IsNull instead of a sentinel value. A freshly constructed structure is Null, so an unset
        ''' field is sent as NULL by Insert and Update.
        ''' </summary>
        Private m_bAktiv As SqlTypes.SqlBoolean

        ''' <summary>
        ''' The class never stamps this date or mutiert_am itself; whatever the caller assigns is
        ''' sent unchanged by Insert and Update.
        ''' </summary>
        Private m_daErstellt_am As SqlTypes.SqlDateTime

        Private m_daMutiert_am As SqlTypes.SqlDateTime

        Private m_iBankinformationnr As SqlTypes.SqlInt32

        ''' <summary>
        ''' Read only by UpdateAllWbankinformationnrLogic, which sends it beside the current number.
        ''' No other method sends it, and SelectOne never loads it, so it keeps its value across a
        ''' SelectOne.
        ''' </summary>
        Private m_iBankinformationnrOld As SqlTypes.SqlInt32

        Private m_iMandantnr As SqlTypes.SqlInt32

        Private m_iMutierer As SqlTypes.SqlInt32

        Private m_iNiederlassungnr As SqlTypes.SqlInt32

        ''' <summary>
        ''' Read only by UpdateAllWniederlassungnrLogic as the partner of m_iNiederlassungnr.
        ''' SelectOne and Update neither load nor send it.
        ''' </summary>
        Private m_iNiederlassungnrOld As SqlTypes.SqlInt32

        ''' <summary>
        ''' Ordinary nullable column sent and loaded like the others; it plays no part in locating
        ''' the row.
        ''' </summary>
        Private m_iKostenstellenummer As SqlTypes.SqlInt32

        ''' <summary>
        ''' Row key: Update, Delete and SelectOne pass it to identify the row, and Insert passes it
        ''' in as a plain input. Its property setter refuses Null, but SelectOne assigns the field
        ''' directly.
        ''' </summary>
        Private m_iKostenstellenr As SqlTypes.SqlInt32

        Private m_iMarktbereichnr As SqlTypes.SqlInt32

        ''' <summary>
        ''' Read only by UpdateAllWmarktbereichnrLogic as the previous value of m_iMarktbereichnr.
        ''' It is never loaded from the database.
        ''' </summary>
        Private m_iMarktbereichnrOld As SqlTypes.SqlInt32

        Private m_sBezeichnung As SqlTypes.SqlString

        Private m_sDokument_kopfzeile As SqlTypes.SqlString

        Private m_sBeschreibung As SqlTypes.SqlString


        ''' <summary>
        ''' Sends every column field to pr_kostenstelle_Insert in one call. The only result is the
        ''' error code, so nothing, including the key, is read back into the object. The method
        ''' never returns False: it returns True or throws.
        ''' </summary>
        Public Overrides Function Insert() As Boolean

            Dim scmSQL As New SqlCommand
            scmSQL.CommandText = "dbo.[pr_kostenstelle_Insert]"
            scmSQL.CommandType = CommandType.StoredProcedure
            ' The command reuses the inherited connection object instead of creating its own,
            ' which lets it join the provider's transaction further down.
            scmSQL.Connection = m_scoMainConnection

            Try
                ' The key is the only input marked non-nullable (fifth argument False); the others
                ' pass True. Precision 10 and scale 0 describe an int column. Because the
                ' direction is Input, the caller must set iKostenstellenr before inserting; no
                ' generated key comes back.
                scmSQL.Parameters.Add(New SqlParameter("@ikostenstellenr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iKostenstellenr))

                ' Size 255 matches a varchar(255) column. Precision and scale are 0 because they
                ' do not apply to strings.
                scmSQL.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, _
                    ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_sBezeichnung))

                scmSQL.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, _
                    ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_sBeschreibung))

                scmSQL.Parameters.Add(New SqlParameter("@ikostenstellenummer", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iKostenstellenummer))

                scmSQL.Parameters.Add(New SqlParameter("@sdokument_kopfzeile", SqlDbType.VarChar, 255, _
                    ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_sDokument_kopfzeile))

                scmSQL.Parameters.Add(New SqlParameter("@imarktbereichnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iMarktbereichnr))

                scmSQL.Parameters.Add(New SqlParameter("@iniederlassungnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iNiederlassungnr))

                scmSQL.Parameters.Add(New SqlParameter("@ibankinformationnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iBankinformationnr))

                scmSQL.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iMandantnr))

                ' Precision 23 and scale 3 describe SQL Server's datetime type. The SqlDateTime
                ' field is passed as the value, so a Null field goes out as NULL.
                scmSQL.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, _
                    ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", _
                    DataRowVersion.Proposed, m_daErstellt_am))

                scmSQL.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, _
                    ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", _
                    DataRowVersion.Proposed, m_daMutiert_am))

                scmSQL.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iMutierer))

                ' A SqlBoolean travels as a bit; Null is sent as NULL rather than as False.
                scmSQL.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, _
                    ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_bAktiv))

                ' With direction Output, the initial m_iErrorCode value is not sent; the procedure
                ' fills this slot. The value is read back after execution.
                scmSQL.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, _
                    ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iErrorCode))


                ' If this object created the connection, it opens it here and closes it in
                ' Finally. A shared connection is left in whatever state its provider keeps it,
                ' and the method neither opens nor closes it.
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					' SqlClient requires a command on a connection with an open transaction to
					' carry that transaction. Attaching the provider's current one keeps this
					' insert inside the caller's unit of work.
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						scmSQL.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				' The affected-row count is discarded; success is judged only by the error-code
				' output.
				scmSQL.ExecuteNonQuery()

                ' The output value is converted to SqlInt32 so it can be compared with SqlTypes
                ' semantics on the next line.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSQL.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                ' SqlInt32.Equals is true only for a non-null 0. For example, an output of 5 fails
                ' this test, and so does a Null output, and both cause the throw.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    ' This exception is raised inside the Try, so the Catch below wraps it a
                    ' second time. Callers find the error-code text in the InnerException.
                    Throw New Exception("Stored Procedure 'pr_kostenstelle_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                ' Insert appends the inner message directly after its own text and also keeps the
                ' original exception as InnerException.
                Throw New Exception("clsKostenstelle::Insert::Error occured." & ex.Message, ex)

            Finally
                ' The Finally runs on success and failure alike, so a locally opened connection is
                ' always released, even when an exception is on its way out.
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

                ' Disposing the command releases its resources. Setting the variable to Nothing
                ' only clears the local reference.
                scmSQL.Dispose()
                scmSQL = Nothing

            End Try
        End Function

        ''' <summary>
        ''' Sends the same thirteen column values as Insert to pr_kostenstelle_Update. The key
        ''' selects the row, and every other column is sent as held, including Null fields. To
        ''' change one column, call SelectOne first so the others keep their stored values.
        ''' </summary>
        Public Overrides Function Update() As Boolean

            Dim scmSQL As New SqlCommand
            scmSQL.CommandText = "dbo.[pr_kostenstelle_Update]"
            scmSQL.CommandType = CommandType.StoredProcedure
            scmSQL.Connection = m_scoMainConnection

            Try
                ' This key identifies the row being updated; it is marked non-nullable like in
                ' Insert.
                scmSQL.Parameters.Add(New SqlParameter("@ikostenstellenr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iKostenstellenr))

                scmSQL.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, _
                    ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_sBezeichnung))

                scmSQL.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, _
                    ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_sBeschreibung))

                scmSQL.Parameters.Add(New SqlParameter("@ikostenstellenummer", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iKostenstellenummer))

                scmSQL.Parameters.Add(New SqlParameter("@sdokument_kopfzeile", SqlDbType.VarChar, 255, _
                    ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_sDokument_kopfzeile))

                scmSQL.Parameters.Add(New SqlParameter("@imarktbereichnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iMarktbereichnr))

                scmSQL.Parameters.Add(New SqlParameter("@iniederlassungnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iNiederlassungnr))

                scmSQL.Parameters.Add(New SqlParameter("@ibankinformationnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iBankinformationnr))

                scmSQL.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iMandantnr))

                scmSQL.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, _
                    ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", _
                    DataRowVersion.Proposed, m_daErstellt_am))

                scmSQL.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, _
                    ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", _
                    DataRowVersion.Proposed, m_daMutiert_am))

                scmSQL.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iMutierer))

                scmSQL.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, _
                    ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_bAktiv))

                scmSQL.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, _
                    ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iErrorCode))


                ' Same connection rule as Insert: open and close only a locally created
                ' connection, otherwise join the provider's pending transaction.
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						scmSQL.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				scmSQL.ExecuteNonQuery()

                ' The output parameter is read only after ExecuteNonQuery has completed, which is
                ' when SqlClient makes output values available.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSQL.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_kostenstelle_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                ' Here the outer message carries only the method name. The procedure's error code
                ' or the SQL error text is found in the InnerException.
                Throw New Exception("clsKostenstelle::Update::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

                scmSQL.Dispose()
                scmSQL = Nothing

            End Try

        End Function 'Update

        Public Function UpdateAllWmarktbereichnrLogic() As Boolean

            Dim scmSQL As New SqlCommand
            scmSQL.CommandText = "dbo.[pr_kostenstelle_UpdateAllWmarktbereichnrLogic]"
            scmSQL.CommandType = CommandType.StoredProcedure
            scmSQL.Connection = m_scoMainConnection

            Try
                ' The current value is marked non-nullable and the Old value nullable, mirroring
                ' the pattern used for keys elsewhere in the class.
                scmSQL.Parameters.Add(New SqlParameter("@imarktbereichnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iMarktbereichnr))

                scmSQL.Parameters.Add(New SqlParameter("@imarktbereichnrOld", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iMarktbereichnrOld))

                scmSQL.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, _
                    ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iErrorCode))


                ' Same connection and transaction handling as the other write methods, so several
                ' UpdateAll calls can share one provider transaction.
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						scmSQL.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				scmSQL.ExecuteNonQuery()

                ' A non-zero or Null code from this bulk procedure is turned into an exception
                ' just like in the single-row methods.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSQL.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_kostenstelle_UpdateAllWmarktbereichnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                Throw New Exception("clsKostenstelle::UpdateAllWmarktbereichnrLogic::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

                scmSQL.Dispose()
                scmSQL = Nothing

            End Try

        End Function 'UpdateAllWmarktbereichnrLogic

        ''' <summary>
        ''' Counterpart of UpdateAllWmarktbereichnrLogic for the Niederlassung number. It sends
        ''' m_iNiederlassungnr and m_iNiederlassungnrOld and nothing else, so the affected rows are
        ''' chosen by the procedure alone.
        ''' </summary>
        Public Function UpdateAllWniederlassungnrLogic() As Boolean

            Dim scmSQL As New SqlCommand
            scmSQL.CommandText = "dbo.[pr_kostenstelle_UpdateAllWniederlassungnrLogic]"
            scmSQL.CommandType = CommandType.StoredProcedure
            scmSQL.Connection = m_scoMainConnection

            Try
                ' The current value goes first, as non-nullable; the Old value follows as a
                ' nullable input.
                scmSQL.Parameters.Add(New SqlParameter("@iniederlassungnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iNiederlassungnr))

                scmSQL.Parameters.Add(New SqlParameter("@iniederlassungnrOld", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iNiederlassungnrOld))

                scmSQL.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, _
                    ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iErrorCode))


                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						scmSQL.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				scmSQL.ExecuteNonQuery()

                ' As elsewhere, an output of 0 is the only result treated as success.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSQL.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_kostenstelle_UpdateAllWniederlassungnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                Throw New Exception("clsKostenstelle::UpdateAllWniederlassungnrLogic::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

                scmSQL.Dispose()
                scmSQL = Nothing

            End Try

        End Function 'UpdateAllWniederlassungnrLogic

        ''' <summary>
        ''' Counterpart for the Bankinformation number. It sends m_iBankinformationnr and
        ''' m_iBankinformationnrOld only, and the procedure decides which rows they apply to.
        ''' </summary>
        Public Function UpdateAllWbankinformationnrLogic() As Boolean

            Dim scmSQL As New SqlCommand
            scmSQL.CommandText = "dbo.[pr_kostenstelle_UpdateAllWbankinformationnrLogic]"
            scmSQL.CommandType = CommandType.StoredProcedure
            scmSQL.Connection = m_scoMainConnection

            Try
                ' Like the other UpdateAll methods, it uses the current value as the non-nullable
                ' input and pairs it with the caller-set Old value.
                scmSQL.Parameters.Add(New SqlParameter("@ibankinformationnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iBankinformationnr))

                scmSQL.Parameters.Add(New SqlParameter("@ibankinformationnrOld", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iBankinformationnrOld))

                scmSQL.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, _
                    ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iErrorCode))


                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						scmSQL.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				scmSQL.ExecuteNonQuery()

                ' Reading the output after ExecuteNonQuery mirrors the other methods; the
                ' affected-row count is not checked.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSQL.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_kostenstelle_UpdateAllWbankinformationnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                Throw New Exception("clsKostenstelle::UpdateAllWbankinformationnrLogic::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

                scmSQL.Dispose()
                scmSQL = Nothing

            End Try

        End Function 'UpdateAllWbankinformationnrLogic

        ''' <summary>
        ''' Removes a row by key alone; the other fields are neither sent nor cleared. A key that
        ''' matches nothing is judged only by the error code the procedure returns.
        ''' </summary>
        Public Overrides Function Delete() As Boolean

            Dim scmSQL As New SqlCommand
            scmSQL.CommandText = "dbo.[pr_kostenstelle_Delete]"
            scmSQL.CommandType = CommandType.StoredProcedure
            scmSQL.Connection = m_scoMainConnection

            Try
                ' The only input is the key, so iKostenstellenr must be set beforehand.
                scmSQL.Parameters.Add(New SqlParameter("@ikostenstellenr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iKostenstellenr))

                scmSQL.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, _
                    ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iErrorCode))


                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						scmSQL.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				' As in the other write methods, success depends solely on the error-code output
				' below, not on the row count.
				scmSQL.ExecuteNonQuery()

                m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSQL.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_kostenstelle_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' Reaching this line means the code was 0, so the result is always True.
                Return True

            Catch ex As Exception
                Throw New Exception("clsKostenstelle::Delete::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

                scmSQL.Dispose()
                scmSQL = Nothing

            End Try
        End Function 'Delete

        ''' <summary>
        ''' Loads one row by key and copies its first row into the fields, overwriting every column
        ''' field except the Old ones. It also returns the table. After this call, Update sends back
        ''' the stored values for any property the caller did not change.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable

            Dim scmSQL As New SqlCommand
            scmSQL.CommandText = "dbo.[pr_kostenstelle_SelectOne]"
            scmSQL.CommandType = CommandType.StoredProcedure
            ' The DataTable is named kostenstelle, and the same name is used by every select
            ' method in this class.
            Dim dstResult As New DataTable("kostenstelle")
            ' The adapter wraps the command by reference, so the connection and parameters set
            ' afterwards still apply when Fill runs.
            Dim sdaSQL As New SqlDataAdapter(scmSQL)
            scmSQL.Connection = m_scoMainConnection

            Try
                scmSQL.Parameters.Add(New SqlParameter("@ikostenstellenr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iKostenstellenr))

                scmSQL.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, _
                    ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iErrorCode))


                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						scmSQL.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				' Fill opens a closed connection itself and closes it again afterwards, so the
				' explicit Open above matters for the local case only to match the Close in
				' Finally. The output parameter becomes readable once Fill has finished reading.
				sdaSQL.Fill(dstResult)

                m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSQL.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_kostenstelle_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' With no matching row, the fields keep their previous values and an empty table
                ' is returned. No exception is raised unless the error code says so.
                If dstResult.Rows.Count > 0 Then
                    ' The key column is copied without a DBNull check and bypasses the property's
                    ' Null guard. Only row 0 is used even if the procedure returns more rows.
                    m_iKostenstellenr = CType(dstResult.Rows(0)("kostenstellenr"), Int32)
                    ' Each nullable column maps DBNull to the field type's Null. For example, a
                    ' NULL bezeichnung becomes SqlString.Null, so IsNull is True and a following
                    ' Update sends NULL again.
                    If dstResult.Rows(0)("bezeichnung") Is System.DBNull.Value Then
                        m_sBezeichnung = SqlTypes.SqlString.Null
                    Else
                        m_sBezeichnung = CType(dstResult.Rows(0)("bezeichnung"), String)
                    End If
                    If dstResult.Rows(0)("beschreibung") Is System.DBNull.Value Then
                        m_sBeschreibung = SqlTypes.SqlString.Null
                    Else
                        m_sBeschreibung = CType(dstResult.Rows(0)("beschreibung"), String)
                    End If
                    If dstResult.Rows(0)("kostenstellenummer") Is System.DBNull.Value Then
                        m_iKostenstellenummer = SqlTypes.SqlInt32.Null
                    Else
                        ' The value is cast to Int32 and converted implicitly to SqlInt32. A
                        ' column of a different type would fail the cast and end in the Catch.
                        m_iKostenstellenummer = CType(dstResult.Rows(0)("kostenstellenummer"), Int32)
                    End If
                    If dstResult.Rows(0)("dokument_kopfzeile") Is System.DBNull.Value Then
                        m_sDokument_kopfzeile = SqlTypes.SqlString.Null
                    Else
                        m_sDokument_kopfzeile = CType(dstResult.Rows(0)("dokument_kopfzeile"), String)
                    End If
                    If dstResult.Rows(0)("marktbereichnr") Is System.DBNull.Value Then
                        m_iMarktbereichnr = SqlTypes.SqlInt32.Null
                    Else
                        m_iMarktbereichnr = CType(dstResult.Rows(0)("marktbereichnr"), Int32)
                    End If
                    If dstResult.Rows(0)("niederlassungnr") Is System.DBNull.Value Then
                        m_iNiederlassungnr = SqlTypes.SqlInt32.Null
                    Else
                        m_iNiederlassungnr = CType(dstResult.Rows(0)("niederlassungnr"), Int32)
                    End If
                    If dstResult.Rows(0)("bankinformationnr") Is System.DBNull.Value Then
                        m_iBankinformationnr = SqlTypes.SqlInt32.Null
                    Else
                        m_iBankinformationnr = CType(dstResult.Rows(0)("bankinformationnr"), Int32)
                    End If
                    If dstResult.Rows(0)("mandantnr") Is System.DBNull.Value Then
                        m_iMandantnr = SqlTypes.SqlInt32.Null
                    Else
                        m_iMandantnr = CType(dstResult.Rows(0)("mandantnr"), Int32)
                    End If
                    If dstResult.Rows(0)("erstellt_am") Is System.DBNull.Value Then
                        m_daErstellt_am = SqlTypes.SqlDateTime.Null
                    Else
                        ' A DateTime from the row converts implicitly to SqlDateTime; the Null
                        ' branch above covers a missing date.
                        m_daErstellt_am = CType(dstResult.Rows(0)("erstellt_am"), DateTime)
                    End If
                    If dstResult.Rows(0)("mutiert_am") Is System.DBNull.Value Then
                        m_daMutiert_am = SqlTypes.SqlDateTime.Null
                    Else
                        m_daMutiert_am = CType(dstResult.Rows(0)("mutiert_am"), DateTime)
                    End If
                    If dstResult.Rows(0)("mutierer") Is System.DBNull.Value Then
                        m_iMutierer = SqlTypes.SqlInt32.Null
                    Else
                        m_iMutierer = CType(dstResult.Rows(0)("mutierer"), Int32)
                    End If
                    If dstResult.Rows(0)("aktiv") Is System.DBNull.Value Then
                        m_bAktiv = SqlTypes.SqlBoolean.Null
                    Else
                        ' The bit column arrives as Boolean and is widened to SqlBoolean, with
                        ' DBNull mapped to SqlBoolean.Null.
                        m_bAktiv = CType(dstResult.Rows(0)("aktiv"), Boolean)
                    End If
                End If

                ' The table is returned as well, so callers can read columns that have no field
                ' here; the object has already been updated from row 0.
                Return dstResult

            Catch ex As Exception
                Throw New Exception("clsKostenstelle::SelectOne::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

                scmSQL.Dispose()
                scmSQL = Nothing

                ' The adapter is disposed separately from the command it wraps, in the same
                ' Finally.
                sdaSQL.Dispose()
                sdaSQL = Nothing

            End Try
        End Function 'SelectOne

        ''' <summary>
        ''' Returns every row the procedure yields without touching any field. Only the error code
        ''' is written back to the object.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable

            Dim scmSQL As New SqlCommand
            scmSQL.CommandText = "dbo.[pr_kostenstelle_SelectAll]"
            scmSQL.CommandType = CommandType.StoredProcedure
            Dim dstResult As New DataTable("kostenstelle")
            Dim sdaSQL As New SqlDataAdapter(scmSQL)
            scmSQL.Connection = m_scoMainConnection

            Try
                scmSQL.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, _
                    ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iErrorCode))


                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						scmSQL.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				' Fill adds one DataRow per result row; an empty result leaves the table with its
				' columns but no rows.
				sdaSQL.Fill(dstResult)

                m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSQL.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_kostenstelle_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return dstResult

            Catch ex As Exception
                ' Like the other methods, a non-zero error code thrown above ends up wrapped here
                ' with the original as InnerException.
                Throw New Exception("clsKostenstelle::SelectAll::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

                scmSQL.Dispose()
                scmSQL = Nothing

                sdaSQL.Dispose()
                sdaSQL = Nothing

            End Try
        End Function 'SelectAll

        ''' <summary>
        ''' Returns the rows for the current m_iMarktbereichnr without copying them into the fields.
        ''' Set iMarktbereichnr first; a Null field is sent as NULL, and how the procedure treats
        ''' that is up to the procedure.
        ''' </summary>
        Public Function SelectAllWmarktbereichnrLogic() As DataTable

            Dim scmSQL As New SqlCommand
            scmSQL.CommandText = "dbo.[pr_kostenstelle_SelectAllWmarktbereichnrLogic]"
            scmSQL.CommandType = CommandType.StoredProcedure
            Dim dstResult As New DataTable("kostenstelle")
            Dim sdaSQL As New SqlDataAdapter(scmSQL)
            scmSQL.Connection = m_scoMainConnection

            Try
                ' Unlike in UpdateAllWmarktbereichnrLogic, this filter input is marked nullable.
                scmSQL.Parameters.Add(New SqlParameter("@imarktbereichnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iMarktbereichnr))

                scmSQL.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, _
                    ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iErrorCode))


                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						scmSQL.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				' Only the result table and the error code come back; the object's column fields
				' are left as they were.
				sdaSQL.Fill(dstResult)

                m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSQL.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_kostenstelle_SelectAllWmarktbereichnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return dstResult

            Catch ex As Exception
                Throw New Exception("clsKostenstelle::SelectAllWmarktbereichnrLogic::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

                scmSQL.Dispose()
                scmSQL = Nothing

                sdaSQL.Dispose()
                sdaSQL = Nothing

            End Try
        End Function 'SelectAllWmarktbereichnrLogic


        ''' <summary>
        ''' Same pattern as the Marktbereich select, filtered by the current m_iNiederlassungnr. It
        ''' returns a table and leaves the fields unchanged.
        ''' </summary>
        Public Function SelectAllWniederlassungnrLogic() As DataTable

            Dim scmSQL As New SqlCommand
            scmSQL.CommandText = "dbo.[pr_kostenstelle_SelectAllWniederlassungnrLogic]"
            scmSQL.CommandType = CommandType.StoredProcedure
            Dim dstResult As New DataTable("kostenstelle")
            Dim sdaSQL As New SqlDataAdapter(scmSQL)
            scmSQL.Connection = m_scoMainConnection

            Try
                ' The filter value is whatever the property holds at call time, including Null.
                scmSQL.Parameters.Add(New SqlParameter("@iniederlassungnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iNiederlassungnr))

                scmSQL.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, _
                    ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iErrorCode))


                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						scmSQL.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				sdaSQL.Fill(dstResult)

                m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSQL.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_kostenstelle_SelectAllWniederlassungnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return dstResult

            Catch ex As Exception
                Throw New Exception("clsKostenstelle::SelectAllWniederlassungnrLogic::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

                scmSQL.Dispose()
                scmSQL = Nothing

                sdaSQL.Dispose()
                sdaSQL = Nothing

            End Try
        End Function 'SelectAllWniederlassungnrLogic

        ''' <summary>
        ''' Same pattern, filtered by the current m_iBankinformationnr. The rows are only returned,
        ''' never loaded into the object.
        ''' </summary>
        Public Function SelectAllWbankinformationnrLogic() As DataTable

            Dim scmSQL As New SqlCommand
            scmSQL.CommandText = "dbo.[pr_kostenstelle_SelectAllWbankinformationnrLogic]"
            scmSQL.CommandType = CommandType.StoredProcedure
            Dim dstResult As New DataTable("kostenstelle")
            Dim sdaSQL As New SqlDataAdapter(scmSQL)
            scmSQL.Connection = m_scoMainConnection

            Try
                ' As with the other filters, set iBankinformationnr before calling, or the field's
                ' current (possibly Null) value is used.
                scmSQL.Parameters.Add(New SqlParameter("@ibankinformationnr", SqlDbType.Int, 4, _
                    ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iBankinformationnr))

                scmSQL.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, _
                    ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                    DataRowVersion.Proposed, m_iErrorCode))


                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						scmSQL.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				' Results are read the same way as in the other select methods, so the error code
				' is available after Fill returns.
				sdaSQL.Fill(dstResult)

                m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSQL.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_kostenstelle_SelectAllWbankinformationnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return dstResult

            Catch ex As Exception
                Throw New Exception("clsKostenstelle::SelectAllWbankinformationnrLogic::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

                scmSQL.Dispose()
                scmSQL = Nothing

                sdaSQL.Dispose()
                sdaSQL = Nothing

            End Try
        End Function 'SelectAllWbankinformationnrLogic

        ''' <summary>
        ''' This is the only property with validation: the key may not be set to Null. SelectOne
        ''' writes the field directly, so it does not go through this check.
        ''' </summary>
        Public Property iKostenstellenr() As SqlTypes.SqlInt32
            Get
                Return m_iKostenstellenr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                ' SqlInt32 signals a missing value through IsNull rather than Nothing, so this is
                ' the way to detect a missing key.
                If Value.IsNull = True Then
                    ' The exception names the parameter so callers can tell which assignment
                    ' failed; the field keeps its previous value.
                    Throw New ArgumentOutOfRangeException("iKostenstellenr", "iKostenstellenr can't be NULL")
                Else
                    m_iKostenstellenr = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Accepts Null without checks, and the setter does not enforce the 255-character size
        ''' declared for the parameter.
        ''' </summary>
        Public Property sBezeichnung() As SqlTypes.SqlString
            Get
                Return m_sBezeichnung
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sBezeichnung = Value
            End Set
        End Property

        Public Property sBeschreibung() As SqlTypes.SqlString
            Get
                Return m_sBeschreibung
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sBeschreibung = Value
            End Set
        End Property

        ''' <summary>
        ''' Holds the nullable number column, which is separate from the iKostenstellenr key.
        ''' </summary>
        Public Property iKostenstellenummer() As SqlTypes.SqlInt32
            Get
                Return m_iKostenstellenummer
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iKostenstellenummer = Value
            End Set
        End Property

        Public Property sDokument_kopfzeile() As SqlTypes.SqlString
            Get
                Return m_sDokument_kopfzeile
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sDokument_kopfzeile = Value
            End Set
        End Property

        ''' <summary>
        ''' Sent by Insert and Update, used as the new value by UpdateAllWmarktbereichnrLogic, and
        ''' used as the filter by SelectAllWmarktbereichnrLogic.
        ''' </summary>
        Public Property iMarktbereichnr() As SqlTypes.SqlInt32
            Get
                Return m_iMarktbereichnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iMarktbereichnr = Value
            End Set
        End Property

        ''' <summary>
        ''' Used only by UpdateAllWmarktbereichnrLogic; nothing in the class fills it, so the caller
        ''' must set it before that call.
        ''' </summary>
        Public Property iMarktbereichnrOld() As SqlTypes.SqlInt32
            Get
                Return m_iMarktbereichnrOld
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iMarktbereichnrOld = Value
            End Set
        End Property

        ''' <summary>
        ''' Serves the same three roles as iMarktbereichnr, for the Niederlassung methods.
        ''' </summary>
        Public Property iNiederlassungnr() As SqlTypes.SqlInt32
            Get
                Return m_iNiederlassungnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iNiederlassungnr = Value
            End Set
        End Property

        ''' <summary>
        ''' Used only by UpdateAllWniederlassungnrLogic and never loaded from the database.
        ''' </summary>
        Public Property iNiederlassungnrOld() As SqlTypes.SqlInt32
            Get
                Return m_iNiederlassungnrOld
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iNiederlassungnrOld = Value
            End Set
        End Property

        ''' <summary>
        ''' Sent by Insert and Update, and also read by the Bankinformation UpdateAll and SelectAll
        ''' methods.
        ''' </summary>
        Public Property iBankinformationnr() As SqlTypes.SqlInt32
            Get
                Return m_iBankinformationnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iBankinformationnr = Value
            End Set
        End Property

        ''' <summary>
        ''' Used only by UpdateAllWbankinformationnrLogic; it must be set by the caller before that
        ''' call.
        ''' </summary>
        Public Property iBankinformationnrOld() As SqlTypes.SqlInt32
            Get
                Return m_iBankinformationnrOld
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iBankinformationnrOld = Value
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
        ''' Holds no default: an unset value stays Null and is sent as NULL by Insert and Update.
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
        ''' Like daErstellt_am, it is never filled automatically; the caller decides its value
        ''' before each write.
        ''' </summary>
        Public Property daMutiert_am() As SqlTypes.SqlDateTime
            Get
                Return m_daMutiert_am
            End Get
            Set(ByVal Value As SqlTypes.SqlDateTime)
                m_daMutiert_am = Value
            End Set
        End Property

        Public Property iMutierer() As SqlTypes.SqlInt32
            Get
                Return m_iMutierer
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iMutierer = Value
            End Set
        End Property

        ''' <summary>
        ''' A Null value is kept as Null and written as NULL, distinct from False.
        ''' </summary>
        Public Property bAktiv() As SqlTypes.SqlBoolean
            Get
                Return m_bAktiv
            End Get
            Set(ByVal Value As SqlTypes.SqlBoolean)
                m_bAktiv = value
            End Set
        End Property

    End Class

End Namespace
