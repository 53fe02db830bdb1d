' Maps one row of the coldindex table onto fields and moves it to and from SQL Server through
' stored procedures, one procedure per method. Callers set the properties and then call Insert,
' Update, Delete or one of the bulk update methods, which send the fields as parameters. SelectOne
' works the other way and reads the row named by iColdindexnr back into the fields. Every method
' follows one pattern: build a stored-procedure command on the inherited main connection, open
' that connection only when this object created it, otherwise join the provider's pending
' transaction, run the command, and raise an exception for any non-zero @iErrorCode output. The
' fields persist between calls, so a SelectOne followed by Update writes back what was loaded plus
' any property changes made in between.
Imports System.Data.SqlTypes

Namespace edokadb
Public Class clsColdindex
Inherits clsDBInteractionBase

    ''' <summary>
    ''' Each field backs one property and one stored-procedure parameter of matching name. SqlTypes
    ''' structures default to Null, so a fresh instance sends NULL for every value not yet assigned.
    ''' </summary>
    Private m_bZwingend As System.Data.SqlTypes.SqlBoolean
    Private m_bAktiv As System.Data.SqlTypes.SqlBoolean
    Private m_daErstellt_am As System.Data.SqlTypes.SqlDateTime
    Private m_daMutiert_am As System.Data.SqlTypes.SqlDateTime
    Private m_iCold_indexfeldnr As System.Data.SqlTypes.SqlInt32
    Private m_iCold_indexfeldnrOld As System.Data.SqlTypes.SqlInt32
    Private m_iMutierer As System.Data.SqlTypes.SqlInt32
    Private m_iCold_foldernr As System.Data.SqlTypes.SqlInt32
    Private m_iCold_foldernrOld As System.Data.SqlTypes.SqlInt32
    Private m_iMandantnr As System.Data.SqlTypes.SqlInt32
    ''' <summary>
    ''' Row key. Insert, Update, Delete and SelectOne send it, and SelectOne overwrites it from the
    ''' returned row.
    ''' </summary>
    Private m_iColdindexnr As System.Data.SqlTypes.SqlInt32
    Private m_sBezeichnung As System.Data.SqlTypes.SqlString
    Private m_sBeschreibung As System.Data.SqlTypes.SqlString

    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Writes a new row from the current field values, including the key from m_iColdindexnr, so
    ''' the caller supplies the key rather than the database. Returns True on success and otherwise
    ''' throws; it never returns False.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
        Dim scmCommand As New System.Data.SqlClient.SqlCommand

        scmCommand.CommandText = "dbo.[pr_coldindex_Insert]"
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.Connection = m_scoMainConnection

        Try
            ' Constructor arguments are: name, type, size, direction, nullable flag, precision 10
            ' and scale 0 for Int, an empty source column, row version and the field as value. A
            ' Null SqlTypes value goes to the server as database NULL.
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icoldindexnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iColdindexnr))
            ' VarChar parameters are declared with size 255, so SqlClient sends at most 255
            ' characters of a longer string.
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sbezeichnung", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sBezeichnung))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sbeschreibung", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sBeschreibung))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@bzwingend", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(1, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_bZwingend))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@imandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iMandantnr))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@baktiv", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_bAktiv))
            ' DateTime parameters carry precision 23 and scale 3, the shape of the SQL Server
            ' datetime type.
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@daerstellt_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", System.Data.DataRowVersion.Proposed, m_daErstellt_am))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@damutiert_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", System.Data.DataRowVersion.Proposed, m_daMutiert_am))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@imutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iMutierer))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icold_indexfeldnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iCold_indexfeldnr))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icold_foldernr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iCold_foldernr))
            ' Output-only parameter: the current m_iErrorCode given as its value is not sent. The
            ' procedure's result is read back after execution.
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

            ' A locally created connection is opened here and closed again in Finally. A
            ' connection from a provider is used as the provider holds it, and the command joins
            ' the provider's open transaction so its change commits or rolls back together with
            ' the other statements in it.
            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmCommand.ExecuteNonQuery()

            ' The output value is kept in the inherited m_iErrorCode, so callers can still inspect
            ' it after the method has thrown.
            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))

            ' Any non-zero code counts as failure. The exception raised here is caught by the
            ' Catch below and wrapped once more. A code of 5 therefore reaches the caller with the
            ' message clsColdindex::Insert::Error occured., and its InnerException carries the
            ' text ending in ErrorCode: 5.
            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_coldindex_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True
        Catch ex As System.Exception
            ' Every failure, including connection and SQL errors, is rethrown as a plain Exception
            ' with the original kept as InnerException. Callers must read InnerException for the
            ' real cause.
            Throw New System.Exception("clsColdindex::Insert::Error occured.", ex)
        Finally
            ' Closing only the locally created connection leaves a provider's connection open for
            ' the other objects that share it.
            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Close()
            End If

            ' The command is disposed on every path, success or failure, because this Finally also
            ' runs after the rethrow in Catch.
            scmCommand.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the row named by m_iColdindexnr with all current field values, using the same
    ''' parameter set as Insert. A field left Null since construction is written as NULL unless
    ''' SelectOne or a setter filled it first.
    ''' </summary>
    Public Overrides Function Update() As Boolean
        Dim scmCommand As New System.Data.SqlClient.SqlCommand

        scmCommand.CommandText = "dbo.[pr_coldindex_Update]"
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.Connection = m_scoMainConnection

        Try
            ' This parameter selects the row to change. It is marked non-nullable, matching the
            ' iColdindexnr setter that refuses Null.
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icoldindexnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iColdindexnr))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sbezeichnung", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sBezeichnung))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sbeschreibung", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_sBeschreibung))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@bzwingend", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(1, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_bZwingend))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@imandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iMandantnr))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@baktiv", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_bAktiv))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@daerstellt_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", System.Data.DataRowVersion.Proposed, m_daErstellt_am))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@damutiert_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", System.Data.DataRowVersion.Proposed, m_daMutiert_am))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@imutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iMutierer))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icold_indexfeldnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iCold_indexfeldnr))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icold_foldernr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iCold_foldernr))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

            ' Same connection handling as Insert: open and close only a connection this object
            ' owns, otherwise enlist in the provider's pending transaction.
            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmCommand.ExecuteNonQuery()

            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))

            ' A non-zero code from the update procedure is wrapped twice, ending up as the inner
            ' exception of the Update error.
            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_coldindex_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True
        Catch ex As System.Exception
            Throw New System.Exception("clsColdindex::Update::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Bulk change keyed on the index field number. It sends the new value from iCold_indexfeldnr
    ''' together with the previous value from iCold_indexfeldnrOld, so both properties must be set
    ''' before the call. No key or other field goes to the procedure.
    ''' </summary>
    Public Function UpdateAllWcold_indexfeldnrLogic() As Boolean
        Dim scmCommand As New System.Data.SqlClient.SqlCommand

        scmCommand.CommandText = "dbo.[pr_coldindex_UpdateAllWcold_indexfeldnrLogic]"
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.Connection = m_scoMainConnection

        Try
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icold_indexfeldnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iCold_indexfeldnr))
            ' This is the only place where m_iCold_indexfeldnrOld reaches the database.
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icold_indexfeldnrOld", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iCold_indexfeldnrOld))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' ExecuteNonQuery is used because only the error code output is needed, not a row
            ' count or result set.
            scmCommand.ExecuteNonQuery()

            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_coldindex_UpdateAllWcold_indexfeldnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True
        Catch ex As System.Exception
            Throw New System.Exception("clsColdindex::UpdateAllWcold_indexfeldnrLogic::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Bulk change keyed on the folder number. It sends the new value from iCold_foldernr and the
    ''' previous one from iCold_foldernrOld, so both must be set first; nothing else is passed.
    ''' </summary>
    Public Function UpdateAllWcold_foldernrLogic() As Boolean
        Dim scmCommand As New System.Data.SqlClient.SqlCommand

        scmCommand.CommandText = "dbo.[pr_coldindex_UpdateAllWcold_foldernrLogic]"
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.Connection = m_scoMainConnection

        Try
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icold_foldernr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iCold_foldernr))
            ' This is the only place where m_iCold_foldernrOld reaches the database.
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icold_foldernrOld", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iCold_foldernrOld))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmCommand.ExecuteNonQuery()

            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_coldindex_UpdateAllWcold_foldernrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True
        Catch ex As System.Exception
            Throw New System.Exception("clsColdindex::UpdateAllWcold_foldernrLogic::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Removes the row named by m_iColdindexnr. Only the key is sent, so all fields keep their
    ''' values in memory after a successful delete.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        Dim scmCommand As New System.Data.SqlClient.SqlCommand

        scmCommand.CommandText = "dbo.[pr_coldindex_Delete]"
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.Connection = m_scoMainConnection

        Try
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icoldindexnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iColdindexnr))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmCommand.ExecuteNonQuery()

            ' A non-zero code from the delete procedure is reported exactly as in Insert, wrapped
            ' inside the Delete error.
            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_coldindex_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True
        Catch ex As System.Exception
            Throw New System.Exception("clsColdindex::Delete::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Loads the row named by m_iColdindexnr, copies it into the fields and also returns the filled
    ''' table. If the procedure returns no rows, the fields keep their previous values and an empty
    ''' table comes back without an exception.
    ''' </summary>
    Public Overrides Function SelectOne() As System.Data.DataTable
        Dim scmCommand As New System.Data.SqlClient.SqlCommand
        Dim sdtTable As New System.Data.DataTable("coldindex")
        ' The adapter is bound to the command before CommandText and Connection are set. It reads
        ' them only when Fill runs.
        Dim sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)

        scmCommand.CommandText = "dbo.[pr_coldindex_SelectOne]"
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.Connection = m_scoMainConnection

        Try
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icoldindexnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iColdindexnr))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill runs the procedure and consumes its result set. The output error code is read
            ' only afterwards, once the result set has been consumed.
            sdaAdapter.Fill(sdtTable)
            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_coldindex_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            ' Only row 0 is copied. If the procedure returns several rows, the rest stay in the
            ' returned table but not in the fields.
            If sdtTable.Rows.Count > 0 Then
                ' coldindexnr and, further down, zwingend are converted without a DBNull check,
                ' matching the two setters that refuse Null. Every other column maps DBNull to the
                ' Null value of its SqlTypes type.
                m_iColdindexnr = New SqlInt32(CType(sdtTable.Rows(0)("coldindexnr"), Integer))
                If sdtTable.Rows(0)("bezeichnung") Is System.DBNull.Value Then
                    m_sBezeichnung = System.Data.SqlTypes.SqlString.Null
                Else
                    m_sBezeichnung = New SqlString(CType(sdtTable.Rows(0)("bezeichnung"), String))
                End If
                If sdtTable.Rows(0)("beschreibung") Is System.DBNull.Value Then
                    m_sBeschreibung = System.Data.SqlTypes.SqlString.Null
                Else
                    m_sBeschreibung = New SqlString(CType(sdtTable.Rows(0)("beschreibung"), String))
                End If
                m_bZwingend = New SqlBoolean(CType(sdtTable.Rows(0)("zwingend"), Boolean))
                If sdtTable.Rows(0)("mandantnr") Is System.DBNull.Value Then
                    m_iMandantnr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMandantnr = New SqlInt32(CType(sdtTable.Rows(0)("mandantnr"), Integer))
                End If
                If sdtTable.Rows(0)("aktiv") Is System.DBNull.Value Then
                    m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bAktiv = New SqlBoolean(CType(sdtTable.Rows(0)("aktiv"), Boolean))
                End If
                If sdtTable.Rows(0)("erstellt_am") Is System.DBNull.Value Then
                    m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daErstellt_am = New SqlDateTime(CType(sdtTable.Rows(0)("erstellt_am"), Date))
                End If
                If sdtTable.Rows(0)("mutiert_am") Is System.DBNull.Value Then
                    m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daMutiert_am = New SqlDateTime(CType(sdtTable.Rows(0)("mutiert_am"), Date))
                End If
                If sdtTable.Rows(0)("mutierer") Is System.DBNull.Value Then
                    m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMutierer = New SqlInt32(CType(sdtTable.Rows(0)("mutierer"), Integer))
                End If
                If sdtTable.Rows(0)("cold_indexfeldnr") Is System.DBNull.Value Then
                    m_iCold_indexfeldnr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iCold_indexfeldnr = New SqlInt32(CType(sdtTable.Rows(0)("cold_indexfeldnr"), Integer))
                End If
                If sdtTable.Rows(0)("cold_foldernr") Is System.DBNull.Value Then
                    m_iCold_foldernr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iCold_foldernr = New SqlInt32(CType(sdtTable.Rows(0)("cold_foldernr"), Integer))
                End If
            End If

            Return sdtTable
        Catch ex As System.Exception
            Throw New System.Exception("clsColdindex::SelectOne::Error occured.", ex)
        Finally
            ' On failure the fields may already hold values copied from the row, because the
            ' copying happens before any later exception could occur.
            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
            sdaAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns every row the procedure yields in a table named coldindex, without reading or
    ''' changing any field. Only the error code is exchanged as a parameter.
    ''' </summary>
    Public Overrides Function SelectAll() As System.Data.DataTable
        Dim scmCommand As New System.Data.SqlClient.SqlCommand
        Dim sdtTable As New System.Data.DataTable("coldindex")
        Dim sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)

        scmCommand.CommandText = "dbo.[pr_coldindex_SelectAll]"
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.Connection = m_scoMainConnection

        Try
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sdaAdapter.Fill(sdtTable)
            ' The error code is checked after the table is filled, so a non-zero code discards the
            ' rows: the exception replaces the return value.
            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_coldindex_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return sdtTable
        Catch ex As System.Exception
            Throw New System.Exception("clsColdindex::SelectAll::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
            sdaAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows for the index field number in iCold_indexfeldnr, without loading them into
    ''' the fields. The parameter is declared nullable here, so a Null property value is sent as
    ''' NULL.
    ''' </summary>
    Public Function SelectAllWcold_indexfeldnrLogic() As System.Data.DataTable
        Dim scmCommand As New System.Data.SqlClient.SqlCommand
        Dim sdtTable As New System.Data.DataTable("coldindex")
        Dim sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)

        scmCommand.CommandText = "dbo.[pr_coldindex_SelectAllWcold_indexfeldnrLogic]"
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.Connection = m_scoMainConnection

        Try
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icold_indexfeldnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iCold_indexfeldnr))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' As in SelectAll, Fill opens the reader on the connection prepared above, and the
            ' output code is read once it is done.
            sdaAdapter.Fill(sdtTable)
            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_coldindex_SelectAllWcold_indexfeldnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return sdtTable
        Catch ex As System.Exception
            Throw New System.Exception("clsColdindex::SelectAllWcold_indexfeldnrLogic::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
            sdaAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows for the folder number in iCold_foldernr, without loading them into the
    ''' fields. A Null property value is sent as NULL.
    ''' </summary>
    Public Function SelectAllWcold_foldernrLogic() As System.Data.DataTable
        Dim scmCommand As New System.Data.SqlClient.SqlCommand
        Dim sdtTable As New System.Data.DataTable("coldindex")
        Dim sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scmCommand)

        scmCommand.CommandText = "dbo.[pr_coldindex_SelectAllWcold_foldernrLogic]"
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.Connection = m_scoMainConnection

        Try
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@icold_foldernr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iCold_foldernr))
            scmCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sdaAdapter.Fill(sdtTable)
            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_coldindex_SelectAllWcold_foldernrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            ' The table is named coldindex like the ones from the other select methods, so callers
            ' can treat all of them alike.
            Return sdtTable
        Catch ex As System.Exception
            Throw New System.Exception("clsColdindex::SelectAllWcold_foldernrLogic::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Close()
            End If

            scmCommand.Dispose()
            sdaAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Key property. The setter throws ArgumentOutOfRangeException on Null, yet a fresh instance
    ''' still holds Null until this is assigned or SelectOne fills it.
    ''' </summary>
    Public Property iColdindexnr() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iColdindexnr
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            If Value.IsNull Then
                Throw New System.ArgumentOutOfRangeException("iColdindexnr", "iColdindexnr can't be NULL")
            Else
                m_iColdindexnr = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unchecked setter: Null is stored as is, and Insert and Update write it as NULL.
    ''' </summary>
    Public Property sBezeichnung() As System.Data.SqlTypes.SqlString
        Get
            Return m_sBezeichnung
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            m_sBezeichnung = Value
        End Set
    End Property

    ''' <summary>
    ''' Same as sBezeichnung: no check, and Null goes out as NULL.
    ''' </summary>
    Public Property sBeschreibung() As System.Data.SqlTypes.SqlString
        Get
            Return m_sBeschreibung
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            m_sBeschreibung = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter refuses Null like iColdindexnr, and SelectOne reads this column without a DBNull
    ''' check. It is always sent by Insert and Update.
    ''' </summary>
    Public Property bZwingend() As System.Data.SqlTypes.SqlBoolean
        Get
            Return m_bZwingend
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlBoolean)
            If Value.IsNull Then
                Throw New System.ArgumentOutOfRangeException("bZwingend", "bZwingend can't be NULL")
            Else
                m_bZwingend = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Accepts Null. Insert and Update send it, and SelectOne maps a NULL column back to
    ''' SqlInt32.Null.
    ''' </summary>
    Public Property iMandantnr() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iMandantnr
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iMandantnr = Value
        End Set
    End Property

    ''' <summary>
    ''' Accepts Null, which is sent as a NULL bit. SelectOne maps a NULL column back to
    ''' SqlBoolean.Null.
    ''' </summary>
    Public Property bAktiv() As System.Data.SqlTypes.SqlBoolean
        Get
            Return m_bAktiv
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlBoolean)
            m_bAktiv = Value
        End Set
    End Property

    ''' <summary>
    ''' The class never fills this itself. Insert writes whatever the caller assigned, and NULL if
    ''' nothing was assigned.
    ''' </summary>
    Public Property daErstellt_am() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daErstellt_am
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            m_daErstellt_am = Value
        End Set
    End Property

    ''' <summary>
    ''' Also never set by the class. Update writes whatever the caller or the last SelectOne left
    ''' here.
    ''' </summary>
    Public Property daMutiert_am() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daMutiert_am
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            m_daMutiert_am = Value
        End Set
    End Property

    ''' <summary>
    ''' Sent unchanged by Insert and Update. Like the date fields, it is filled only by the caller
    ''' or SelectOne.
    ''' </summary>
    Public Property iMutierer() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iMutierer = Value
        End Set
    End Property

    ''' <summary>
    ''' Current index field number. SelectOne reads it into this field; Insert and Update send it;
    ''' UpdateAllWcold_indexfeldnrLogic uses it as the new value and SelectAllWcold_indexfeldnrLogic
    ''' as the filter.
    ''' </summary>
    Public Property iCold_indexfeldnr() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iCold_indexfeldnr
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iCold_indexfeldnr = Value
        End Set
    End Property

    ''' <summary>
    ''' Read only by UpdateAllWcold_indexfeldnrLogic. No other method assigns it, so it keeps
    ''' whatever was last set, even across later calls.
    ''' </summary>
    Public Property iCold_indexfeldnrOld() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iCold_indexfeldnrOld
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iCold_indexfeldnrOld = Value
        End Set
    End Property

    ''' <summary>
    ''' Current folder number. Insert and Update send it, SelectOne fills it,
    ''' UpdateAllWcold_foldernrLogic uses it as the new value, and SelectAllWcold_foldernrLogic
    ''' filters by it.
    ''' </summary>
    Public Property iCold_foldernr() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iCold_foldernr
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iCold_foldernr = Value
        End Set
    End Property

    ''' <summary>
    ''' Read only by UpdateAllWcold_foldernrLogic, and never reset or filled by any method, so a
    ''' stale value from an earlier call is sent again unless reassigned.
    ''' </summary>
    Public Property iCold_foldernrOld() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iCold_foldernrOld
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iCold_foldernrOld = Value
        End Set
    End Property
End Class
End Namespace
