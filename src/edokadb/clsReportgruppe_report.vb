' Maps one row of the reportgruppe_report table onto typed fields and moves it to and from SQL
' Server through five stored procedures: insert, update, delete, single select and full select.
' Each data method follows the same path: it builds a stored-procedure command, loads parameters
' from the fields, and either opens the inherited connection or joins the provider's pending
' transaction. It then executes, checks the @iErrorCode output and cleans up in Finally. SelectOne
' is the only method that writes the fields from the database, so calling it after setting
' iReportgruppeReportNr loads a row that Update can later send back. The connection, its provider
' and the last error code are inherited state shared by all methods.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb

''' <summary>
''' Holds one row in SqlTypes fields so that each column can carry a database NULL. The connection
''' fields and m_iErrorCode it uses come from clsDBInteractionBase.
''' </summary>
Public Class clsReportgruppe_report
	Inherits clsDBInteractionBase

#Region "mosClassBase Constructor"

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' standard constructor for reportgruppe_report
	''' </summary>
	''' -----------------------------------------------------------------------------
	Public Sub New()

        ' Leaves connection setup to the base constructor and assigns no field here, so every
        ' SqlTypes field starts as Null until a property or SelectOne sets it.
        MyBase.New()

    End Sub

#End Region

#Region "Members"

    ''' <summary>
    ''' Column values mirror the stored-procedure parameters one to one; a field holding Null is
    ''' sent to the procedures as a database NULL.
    ''' </summary>
    Private m_bAktiv As SqlBoolean
	Private m_daMutiert_am As SqlDateTime
	Private m_daErstellt_am As SqlDateTime
	Private m_iMutierer As SqlInt32
	Private m_iMandantnr As SqlInt32
	Private m_iReportgruppeNr As SqlInt32
	Private m_iReportNr As SqlInt32
    ''' <summary>
    ''' Row key. It is the only value Delete and SelectOne send, and Insert and Update pass it with
    ''' isNullable False; its property setter refuses Null.
    ''' </summary>
    Private m_iReportgruppeReportNr As SqlInt32


#End Region

#Region "Enumerations"

#End Region

#Region "Shared Methods"

#End Region

#Region "Methods"

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Insert reportgruppe_report table to Datastore.
	''' </summary>
	''' 
	''' <returns>TRUE if successful, throws an exeption otherwise</returns>
	''' <remarks>
	''' Creates SQLCommand object, parameter and passes it to 
	''' "pr_reportgruppe_report_Insert" stored procedure.
	''' </remarks>
	''' -----------------------------------------------------------------------------
	Public Overrides Function Insert() As Boolean
		

		' The command is created before Try so that Finally can always dispose it, even when
		' adding parameters fails.
		Dim cmdToExecute As SqlCommand = New SqlCommand

		' WARNING: Don't change strings in the following code-section!
		' It needs to be in sync with the actual stored procedure.

		cmdToExecute.CommandText = "dbo.[pr_reportgruppe_report_Insert]"
		cmdToExecute.CommandType = CommandType.StoredProcedure
		' The inherited connection is used as it stands; whether it gets opened here depends on
		' m_bMainConnectionIsCreatedLocal below.
		cmdToExecute.Connection = m_scoMainConnection

		Try

			' Procedure Parameters
			cmdToExecute.Parameters.Add(New SqlParameter("@iReportgruppeReportNr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReportgruppeReportNr))
            ' The SqlParameter arguments are name, type, size, direction, isNullable, precision,
            ' scale, source column, row version and value. Only the value is taken from a field
            ' here; the empty source column and row version play no part in a direct
            ' ExecuteNonQuery.
            cmdToExecute.Parameters.Add(New SqlParameter("@ireportgruppeNr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReportgruppeNr))
            cmdToExecute.Parameters.Add(New SqlParameter("@ireportNr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReportNr))
            cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            ' Output parameter set by the procedure; its value is read back after execution and
            ' alone decides whether the call counts as successful.
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			' END WARNING

            If m_bMainConnectionIsCreatedLocal = True Then
                ' Open connection.
                m_scoMainConnection.Open()
            Else
                ' A provider-owned connection is not opened here, so it must already be open. A
                ' command on a connection with a pending local transaction must carry that
                ' transaction, or SqlClient refuses to execute it.
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Execute query.
            cmdToExecute.ExecuteNonQuery()

            ' Converts the output value to SqlInt32. A Null code does not equal 0 in the next
            ' check, so a procedure that leaves it unset is also treated as a failure.
            m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                ' This exception is caught by the Catch below and wrapped, so callers see the
                ' wrapper with this message in InnerException.
                Throw (New Exception("Stored Procedure 'pr_reportgruppe_report_Insert' reported the ErrorCode: " & m_iErrorCode.ToString))
            End If

        ' Insert sends the key as input and reads nothing back besides the error code, so a
        ' successful call leaves every field as it was.
        Return True

		Catch ex As Exception

		    ' Every failure ends up here and leaves as a new Exception naming the method, with the
		    ' original as InnerException. This includes a failed open, a failed execution and a
		    ' nonzero code, so the method returns True or throws, never False.
		    Throw New Exception("clsReportgruppe_report::Insert::Error occured.", ex)

        Finally

            ' Only a locally created connection is closed; a provider's connection and its
            ' transaction stay open for the caller to commit or roll back.
            If m_bMainConnectionIsCreatedLocal = True Then
                ' Close connection.
                m_scoMainConnection.Close()
            End If

            ' Runs on success and failure alike, after the connection has been closed.
            cmdToExecute.Dispose()
        End Try

	End Function

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Update reportgruppe_report table to Datastore.
	''' </summary>
	''' <returns>TRUE if successful, throws an exeption otherwise</returns>
	''' <remarks>
	''' Creates SQLCommand object, parameter and passes it to
	''' "pr_reportgruppe_report_Update" stored procedure.
	''' </remarks>
	''' -----------------------------------------------------------------------------
	Public Overrides Function Update() As Boolean
		
		' Same sequence as Insert. Update sends all eight fields, not only changed ones, so any
		' field never assigned through a property or by SelectOne is passed as Null.
		Dim cmdToExecute As SqlCommand = New SqlCommand

		' WARNING: Don't change strings in the following code-section!
		' It needs to be in sync with the actual stored procedure.

		cmdToExecute.CommandText = "dbo.[pr_reportgruppe_report_Update]"
		cmdToExecute.CommandType = CommandType.StoredProcedure
		cmdToExecute.Connection = m_scoMainConnection

		Try

			' Procedure Parameters
            cmdToExecute.Parameters.Add(New SqlParameter("@iReportgruppeReportNr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReportgruppeReportNr))
            cmdToExecute.Parameters.Add(New SqlParameter("@ireportgruppeNr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReportgruppeNr))
            cmdToExecute.Parameters.Add(New SqlParameter("@ireportNr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReportNr))
            cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			' END WARNING

            If m_bMainConnectionIsCreatedLocal = True Then
                ' Open connection.
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    ' Joins the provider's pending transaction, so this update commits or rolls
                    ' back together with the caller's other work on that connection.
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Execute query.
            cmdToExecute.ExecuteNonQuery()

            ' Output parameters are populated once ExecuteNonQuery has returned, which is why the
            ' code is read only at this point.
            m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw (New Exception("Stored Procedure 'pr_reportgruppe_report_Update' reported the ErrorCode: " & m_iErrorCode.ToString))
            End If

            ' Reached only when the error code is exactly 0.
            Return True

		Catch ex As Exception

		    ' Wraps failures the same way as Insert, with Update in the message.
		    Throw New Exception("clsReportgruppe_report::Update::Error occured.", ex)

        Finally

            ' A provider's connection is left open here as well.
            If m_bMainConnectionIsCreatedLocal = True Then
                ' Close connection.
                m_scoMainConnection.Close()
            End If

            cmdToExecute.Dispose()
        End Try

	End Function

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Delete entry from reportgruppe_report table in Datastore.
	''' </summary>
	''' <returns>TRUE if successful, throws an exeption otherwise</returns>
	''' <remarks>
	''' Creates SQLCommand object, parameter and passes it to
	''' "pr_reportgruppe_report_Delete" stored procedure.
	''' 
	''' </remarks>
	''' -----------------------------------------------------------------------------
	Public Overrides Function Delete() As Boolean

		' Delete sends only the key field. The other fields are neither sent nor cleared, so after
		' a successful call the object still holds the deleted row's values.
		Dim scmToExecute As SqlCommand = New SqlCommand

		' WARNING: Don't change strings in the following code-section!
		' It needs to be in sync with the actual stored procedure.
		scmToExecute.CommandText = "dbo.[pr_reportgruppe_report_Delete]"
		scmToExecute.CommandType = CommandType.StoredProcedure
		scmToExecute.Connection = m_scoMainConnection

		Try

			' Procedure Parameters
			scmToExecute.Parameters.Add(New SqlParameter("@iReportgruppeReportNr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReportgruppeReportNr))
			' The error code is the only output; no row count is checked.
			scmToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			' END WARNING

            If m_bMainConnectionIsCreatedLocal = True Then
                ' Open connection.
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Execute query.
            scmToExecute.ExecuteNonQuery()

            ' Example: if the procedure sets @iErrorCode to 1, the check below throws with the
            ' message ending in "ErrorCode: 1", and the Catch then wraps that exception.
            m_iErrorCode = New SqlInt32(CType(scmToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw (New Exception("Stored Procedure 'pr_reportgruppe_report_Delete' reported the ErrorCode: " & m_iErrorCode.ToString))
            End If

            Return True

		Catch ex As Exception

		    Throw New Exception("clsReportgruppe_report::Delete::Error occured.", ex)

        Finally

            ' Closed only when local, as in the other methods.
            If m_bMainConnectionIsCreatedLocal = True Then
                ' Close connection.
                m_scoMainConnection.Close()
            End If

            ' Disposed after closing, whether or not an exception was thrown.
            scmToExecute.Dispose()
        End Try

	End Function

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Select entry from reportgruppe_report table from Datastore.
	''' </summary>
	''' <returns>A DataTable with the requested data, throws an exeption otherwise</returns>
	''' <remarks>
	''' Creates SQLCommand object, adapter, parameter and passes it to
	''' "pr_reportgruppe_report_SelectOne" stored procedure. Return datatable.
	''' </remarks>
	''' -----------------------------------------------------------------------------
	Public Overrides Function SelectOne() As DataTable

		' The adapter wraps this command, so the command has to be fully configured before Fill
		' runs; both are disposed in Finally.
		Dim scmToExecute As SqlCommand = New SqlCommand
		' The table is named after the database table; when the procedure returns no row, an empty
		' table is returned rather than Nothing.
		Dim dtaReturn As DataTable = New DataTable("reportgruppe_report")
		Dim adpCommand As SqlDataAdapter = New SqlDataAdapter(scmToExecute)

		' WARNING: Don't change strings in the following code-section!
		' It needs to be in sync with the actual stored procedure.
		scmToExecute.CommandText = "dbo.[pr_reportgruppe_report_SelectOne]"
		scmToExecute.CommandType = CommandType.StoredProcedure
		scmToExecute.Connection = m_scoMainConnection

		Try

			' Procedure Parameters
			scmToExecute.Parameters.Add(New SqlParameter("@iReportgruppeReportNr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReportgruppeReportNr))

			' The key above is the only input; the error code comes back as output.
			scmToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			' END WARNING

            If m_bMainConnectionIsCreatedLocal = True Then
                ' Open connection.
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    ' The adapter's Fill uses the same command, so the transaction set here
                    ' applies to the select too.
                    scmToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Execute query.
            adpCommand.Fill(dtaReturn)

            ' Read after Fill, which has consumed and closed the result reader; SqlClient fills
            ' output parameters only once that reader is closed.
            m_iErrorCode = New SqlInt32(CType(scmToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw (New Exception("Stored Procedure 'pr_reportgruppe_report_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString))
            End If

            ' Only the first row is copied into the fields. With zero rows the fields keep their
            ' previous values, and the empty table is still returned without error as long as the
            ' code is 0.
            If dtaReturn.Rows.Count > 0 Then
                m_iReportgruppeReportNr = New SqlInt32(CType(dtaReturn.Rows(0)("ReportgruppeReportNr"), Integer))
                ' Each nullable column maps DBNull to the matching SqlTypes Null, so a NULL
                ' reportgruppeNr becomes SqlInt32.Null rather than 0.
                If dtaReturn.Rows(0)("reportgruppeNr") Is DBNull.Value Then
                    m_iReportgruppeNr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iReportgruppeNr = New SqlInt32(CType(dtaReturn.Rows(0)("reportgruppeNr"), Integer))
                End If
                If dtaReturn.Rows(0)("reportNr") Is DBNull.Value Then
                    m_iReportNr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iReportNr = New SqlInt32(CType(dtaReturn.Rows(0)("reportNr"), Integer))
                End If
                If dtaReturn.Rows(0)("aktiv") Is DBNull.Value Then
                    m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    ' The bit column arrives as Boolean and is wrapped as SqlBoolean.
                    m_bAktiv = New SqlBoolean(CType(dtaReturn.Rows(0)("aktiv"), Boolean))
                End If
                If dtaReturn.Rows(0)("mandantnr") Is DBNull.Value Then
                    m_iMandantnr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMandantnr = New SqlInt32(CType(dtaReturn.Rows(0)("mandantnr"), Integer))
                End If
                If dtaReturn.Rows(0)("mutiert_am") Is DBNull.Value Then
                    m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    ' Datetime columns arrive as Date and are wrapped as SqlDateTime.
                    m_daMutiert_am = New SqlDateTime(CType(dtaReturn.Rows(0)("mutiert_am"), Date))
                End If
                If dtaReturn.Rows(0)("erstellt_am") Is DBNull.Value Then
                    m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daErstellt_am = New SqlDateTime(CType(dtaReturn.Rows(0)("erstellt_am"), Date))
                End If
                If dtaReturn.Rows(0)("mutierer") Is DBNull.Value Then
                    m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMutierer = New SqlInt32(CType(dtaReturn.Rows(0)("mutierer"), Integer))
                End If

            End If

            ' The filled table is returned as well, so callers can read either the table or the
            ' now-loaded properties.
            Return dtaReturn

		Catch ex As Exception

		    ' Errors from Fill, the error-code check or the column conversions above all end up
		    ' wrapped here.
		    Throw New Exception("clsReportgruppe_report::SelectOne::Error occured.", ex)

        Finally

            If m_bMainConnectionIsCreatedLocal = True Then
                ' Close connection.
                m_scoMainConnection.Close()
            End If

            scmToExecute.Dispose()
            ' The adapter is disposed after the command it wraps.
            adpCommand.Dispose()
        End Try

	End Function

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Select entries from reportgruppe_report table from Datastore.
	''' </summary>
	''' <returns>A DataTable with the requested data, throws an exeption otherwise</returns>
	''' <remarks>
	''' Creates SQLCommand object, adapter, parameter and passes it to
	''' "pr_reportgruppe_report_SelectAll" stored procedure. Return datatable.
	''' </remarks>
	''' -----------------------------------------------------------------------------
	Public Overrides Function SelectAll() As DataTable

		' SelectAll uses no field as input and changes none; the returned table holds every row
		' the procedure yields.
		Dim scmToExecute As SqlCommand = New SqlCommand
		Dim dtaReturn As DataTable = New DataTable("reportgruppe_report")
		Dim adpCommand As SqlDataAdapter = New SqlDataAdapter(scmToExecute)

		' WARNING: Don't change strings in the following code-section!
		' It needs to be in sync with the actual stored procedure.
		scmToExecute.CommandText = "dbo.[pr_reportgruppe_report_SelectAll]"
		scmToExecute.CommandType = CommandType.StoredProcedure
		scmToExecute.Connection = m_scoMainConnection

		Try

			' Procedure Parameters
			scmToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			' END WARNING

            If m_bMainConnectionIsCreatedLocal = True Then
                ' Open connection.
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    ' Joins the pending transaction so the read sees that transaction's
                    ' uncommitted changes on the same connection.
                    scmToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Execute query.
            adpCommand.Fill(dtaReturn)

            ' Read after Fill has closed its reader, as in SelectOne.
            m_iErrorCode = New SqlInt32(CType(scmToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            ' Example: a code of 0 returns the table; any other value, or Null, throws and the
            ' rows already filled are discarded.
            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw (New Exception("Stored Procedure 'pr_reportgruppe_report_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString))
            End If

            Return dtaReturn

		Catch ex As Exception

            ' Wrapped like the other methods, with SelectAll in the message.
            Throw New Exception("clsReportgruppe_report::SelectAll::Error occured.", ex)

        Finally

            If m_bMainConnectionIsCreatedLocal = True Then
                ' Close connection.
                m_scoMainConnection.Close()
            End If

            scmToExecute.Dispose()
            ' Disposes the adapter last, as in SelectOne.
            adpCommand.Dispose()
        End Try

	End Function

#End Region

#Region "Properties"

    ''' <summary>
    ''' The key property is the only one that validates its value.
    ''' </summary>
    Public Property iReportgruppeReportNr() As SqlInt32

        Get

            Return m_iReportgruppeReportNr

        End Get

        Set(ByVal Value As SqlInt32)

            ' Null is rejected because Delete and SelectOne send nothing but this value, and
            ' Insert and Update declare it non-nullable.
            If Value.IsNull Then
                ' The exception carries the property name as its parameter name.
                Throw (New ArgumentOutOfRangeException("iReportgruppeReportNr", "iReportgruppeReportNr can't be NULL"))
            End If

            m_iReportgruppeReportNr = Value

        End Set

    End Property

    ''' <summary>
    ''' Accepts Null, which Insert and Update pass on as a database NULL.
    ''' </summary>
    Public Property iReportgruppeNr() As SqlInt32
	
		Get
		
			Return m_iReportgruppeNr
		
		End Get
		
		Set(ByVal Value As SqlInt32)
		
			m_iReportgruppeNr = Value
		
		End Set
	
	End Property
	
	Public Property iReportNr() As SqlInt32
	
		Get
		
			Return m_iReportNr
		
		End Get
		
		Set(ByVal Value As SqlInt32)
		
			m_iReportNr = Value
		
		End Set
	
	End Property
	
	''' <summary>
	''' SqlBoolean lets the value be True, False or Null.
	''' </summary>
	Public Property bAktiv() As SqlBoolean
	
		Get
		
			Return m_bAktiv
		
		End Get
		
		Set(ByVal Value As SqlBoolean)
		
			m_bAktiv = Value
		
		End Set
	
	End Property
	
	Public Property iMandantnr() As SqlInt32
	
		Get
		
			Return m_iMandantnr
		
		End Get
		
		Set(ByVal Value As SqlInt32)
		
			m_iMandantnr = Value
		
		End Set
	
	End Property
	
	''' <summary>
	''' Not filled automatically anywhere here; whatever value is set is sent unchanged by Insert
	''' and Update.
	''' </summary>
	Public Property daMutiert_am() As SqlDateTime
	
		Get
		
			Return m_daMutiert_am
		
		End Get
		
		Set(ByVal Value As SqlDateTime)
		
			m_daMutiert_am = Value
		
		End Set
	
	End Property
	
	''' <summary>
	''' Same as daMutiert_am: nothing here stamps it, so a field left unset is sent as Null.
	''' </summary>
	Public Property daErstellt_am() As SqlDateTime
	
		Get
		
			Return m_daErstellt_am
		
		End Get
		
		Set(ByVal Value As SqlDateTime)
		
			m_daErstellt_am = Value
		
		End Set
	
	End Property
	
	''' <summary>
	''' Sent with every Insert and Update; an unset value goes as Null.
	''' </summary>
	Public Property iMutierer() As SqlInt32
	
		Get
		
			Return m_iMutierer
		
		End Get
		
		Set(ByVal Value As SqlInt32)
		
			m_iMutierer = Value
		
		End Set
	
	End Property
	
#End Region

#Region "Methods (Friend)"

#End Region

End Class
End Namespace
