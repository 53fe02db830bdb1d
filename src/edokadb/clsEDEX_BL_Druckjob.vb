' Maps one row of a print-job table onto SqlTypes fields and persists it through five stored
' procedures: insert, update, delete, select one and select all. Every method follows the same
' path. It builds a SqlCommand on the inherited connection m_scoMainConnection, opens and closes
' that connection only when the inherited local-connection flag is set, and otherwise joins the
' provider's pending transaction. After execution it reads the @iErrorCode output into
' m_iErrorCode and throws on any nonzero value. Callers set the properties first (at least
' iDruckjobnr for Delete and SelectOne) and then call a method; SelectOne also copies the first
' returned row back into the fields.
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient

Namespace edokadb
	''' <summary>
	''' Connection, connection provider, local-connection flag and m_iErrorCode come from
	''' clsDBInteractionBase. This class only fills parameters from its own fields and reads results
	''' back into them.
	''' </summary>
	Public Class clsEDEX_BL_Druckjob
		Inherits clsDBInteractionBase
		' property definitions if present in table
        Private m_bAktiv As SqlTypes.SqlBoolean
        ''' <summary>
        ''' Not-null values hold the SqlDateTime range; SelectOne fills them from DateTime columns.
        ''' </summary>
        Private m_daAufbereitet_am As SqlTypes.SqlDateTime
        Private m_daGedruckt_am As SqlTypes.SqlDateTime

		' standard column properties
        Private m_daErstellt_am As SqlTypes.SqlDateTime
        Private m_daMutiert_am As SqlTypes.SqlDateTime
        Private m_blobPdfdokument As SqlTypes.SqlBinary
        ''' <summary>
        ''' Sent as the last input parameter of Insert and Update and reloaded by SelectOne, like
        ''' the other columns.
        ''' </summary>
        Private m_iMandantnr As SqlTypes.SqlInt32
        Private m_iMutierer As SqlTypes.SqlInt32

        ''' <summary>
        ''' This and the fields below have no validation at all. Only the iDruckjobnr setter checks
        ''' its value.
        ''' </summary>
        Private m_iAuslieferungnr As SqlTypes.SqlInt32
        ''' <summary>
        ''' Identifies the row for every procedure except SelectAll. It is the only parameter
        ''' declared non-nullable, and the only column SelectOne reads without a DBNull check.
        ''' </summary>
        Private m_iDruckjobnr As SqlTypes.SqlInt32
        Private m_iAnzahl_dokument As SqlTypes.SqlInt32
        Private m_iStatus As SqlTypes.SqlInt32
        Private m_sBemerkung As SqlTypes.SqlString
        Private m_sTgnummer As SqlTypes.SqlString

		' standard behavior methods
		Public Sub New()
		End Sub
        ''' <summary>
        ''' Sends all fifteen column fields plus the error-code output. The key is passed as input
        ''' and is not read back, so the caller must set iDruckjobnr first. Returns True or throws;
        ''' it never returns False.
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            Dim cmdToExecute As SqlCommand = New SqlCommand
            cmdToExecute.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Druckjob_Insert]"          ' save the name of the stored procedure as a property of the of the command
            cmdToExecute.CommandType = CommandType.StoredProcedure              ' save the command type as stored procedure
            cmdToExecute.Connection = m_scoMainConnection

            Try
                With cmdToExecute.Parameters
                    ' Argument order is name, type, size, direction, isNullable, precision, scale,
                    ' source column, row version, value. The empty source column means the row
                    ' version plays no part, because no DataAdapter update uses these parameters.
                    .Add(New SqlParameter("@idruckjobnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDruckjobnr))
                    .Add(New SqlParameter("@iauslieferungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iAuslieferungnr))
                    ' With Size 255, SqlClient sends at most 255 characters of a longer VarChar
                    ' value.
                    .Add(New SqlParameter("@stgnummer", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sTgnummer))
                    .Add(New SqlParameter("@ianzahl_dokument", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iAnzahl_dokument))
                    ' Precision 23 and scale 3 match the SQL datetime type, which is why every
                    ' date parameter repeats them.
                    .Add(New SqlParameter("@daaufbereitet_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daAufbereitet_am))
                    .Add(New SqlParameter("@dagedruckt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daGedruckt_am))
                    .Add(New SqlParameter("@istatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iStatus))
                    .Add(New SqlParameter("@sbemerkung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBemerkung))
                    .Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))

                    ' Size defaults to 0 for a Null blob; otherwise it is the byte count, so a
                    ' 1500-byte PDF gives a parameter of size 1500.
                    Dim iLength As Integer = 0
                    If (m_blobPdfdokument.IsNull = False) Then
                        iLength = m_blobPdfdokument.Length
                    End If
                    .Add(New SqlParameter("@blobpdfdokument", SqlDbType.Image, iLength, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_blobPdfdokument))
                    .Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
                    .Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
                    .Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
                    .Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
                    ' Declared as Output, so the initial value taken from m_iErrorCode is replaced
                    ' by whatever the procedure writes.
                    .Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
                End With

                ' A locally created connection is opened just for this call. An external one is
                ' assumed to be open already and managed by the provider.
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' open connection to persist data
                    m_scoMainConnection.Open()
                Else
                    ' SqlClient rejects a command on a connection with an active transaction
                    ' unless the command's Transaction is set, so this enlistment is required, not
                    ' optional.
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        ' since the connection is managed externally set the command's transaction property to the current transaction
                        ' to enlist this command safely within the external transaction's scope
                        cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Output parameter values are only available after execution has completed, so the
                ' error-code read must stay after this call.
                cmdToExecute.ExecuteNonQuery()
                ' Converts the output value back to SqlInt32 so it can be compared against 0
                ' without unboxing to Integer.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
                ' SqlInt32.Equals is False when either side is Null, so only an explicit 0 counts
                ' as success. Any other code, or a Null one, raises the exception below.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Druckjob_Insert' reported the ErrorCode: " + m_iErrorCode.ToString())
                End If
                Return True

            Catch e As Exception
                ' Also catches the error-code exception just thrown, so callers always receive
                ' this wrapper and find the procedure's message or the SqlException as
                ' InnerException.
                Throw New Exception("clsEDEX_BL_Druckjob::Insert::Error occured.", e)
            Finally

                ' Runs on success and failure alike. A local connection is closed here, an
                ' external one stays open for its provider, and the command is disposed in both
                ' cases.
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' close connection to persist data
                    m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
            End Try

        End Function

		''' <summary>
		''' Uses the same parameter list as Insert. Fields that were never set or loaded go to the
		''' procedure as NULL, so calling SelectOne first fills them from the stored row before
		''' changes are made.
		''' </summary>
		Public Overrides Function Update() As Boolean

			' Created outside the Try block so that the Finally block can always dispose it.
			Dim cmdToExecute As SqlCommand = New SqlCommand
			cmdToExecute.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Druckjob_Update]"		   ' save the name of the stored procedure as a property of the of the command
			cmdToExecute.CommandType = CommandType.StoredProcedure              ' save the command type as stored procedure
			' The command uses whatever connection the base class holds; the open or enlist
			' decision follows further down.
			cmdToExecute.Connection = m_scoMainConnection

			' Everything, including parameter creation, sits inside the Try block, so any failure
			' reaches the wrapping catch below.
			Try
				' Create Parameters and configure parameter property.
				With cmdToExecute.Parameters
					' The key goes in non-nullable, unlike the other columns.
					.Add(New SqlParameter("@idruckjobnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDruckjobnr))
                    .Add(New SqlParameter("@iauslieferungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iAuslieferungnr))
                    .Add(New SqlParameter("@stgnummer", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sTgnummer))
                    .Add(New SqlParameter("@ianzahl_dokument", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iAnzahl_dokument))
                    .Add(New SqlParameter("@daaufbereitet_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daAufbereitet_am))
                    .Add(New SqlParameter("@dagedruckt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daGedruckt_am))
                    .Add(New SqlParameter("@istatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iStatus))
                    .Add(New SqlParameter("@sbemerkung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBemerkung))
                    .Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))

                    ' Same blob sizing as in Insert: 0 for Null, otherwise the byte count.
                    Dim iLength As Integer = 0
                    If (m_blobPdfdokument.IsNull = False) Then
                        iLength = m_blobPdfdokument.Length
                    End If
                    .Add(New SqlParameter("@blobpdfdokument", SqlDbType.Image, iLength, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_blobPdfdokument))
                    .Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
                    .Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
                    .Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
                    .Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
                    .Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
                End With

				' Same connection handling as Insert: open locally, or enlist in the provider's
				' pending transaction.
				If m_bMainConnectionIsCreatedLocal = True Then
					' open connection to persist data
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						' since the connection is managed externally set the command's transaction property to the current transaction
						' to enlist this command safely within the external transaction's scope
						cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				' Completes before the output code is read.
				cmdToExecute.ExecuteNonQuery()
				' The procedure's result code is kept in m_iErrorCode, so it stays readable on the
				' object after the call.
				m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
                ' Zero means success; any other code, or Null, throws, as in Insert.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Druckjob_Update' reported the ErrorCode: " + m_iErrorCode.ToString())
                End If
				' Returns True or throws; it never returns False.
				Return True

			Catch e As Exception
				' Wraps the exception so its message names this class and method, keeping the
				' original as InnerException.
				Throw New Exception("clsEDEX_BL_Druckjob::Update::Error occured.", e)
			Finally
				' Closes only a connection this object opened itself.
				If m_bMainConnectionIsCreatedLocal = True Then
					' close connection to persist data
					m_scoMainConnection.Close()
				End If
				' Disposed on every path.
				cmdToExecute.Dispose()
			End Try

		End Function

		''' <summary>
		''' Needs only the key and the error-code output. The other fields are neither sent nor
		''' changed.
		''' </summary>
		Public Overrides Function Delete() As Boolean

			' Created outside the Try block so that the Finally block can always dispose it.
			Dim cmdToExecute As SqlCommand = New SqlCommand
			cmdToExecute.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Druckjob_Delete]"		' save the name of the stored procedure as a property of the of the command
			cmdToExecute.CommandType = CommandType.StoredProcedure              ' save the command type as stored procedure
			' The command uses whatever connection the base class holds.
			cmdToExecute.Connection = m_scoMainConnection

			' Parameter creation and execution both sit inside the Try block, so every failure is
			' wrapped below.
			Try
				' Create Parameters and configure parameter property.
                cmdToExecute.Parameters.Add(New SqlParameter("@idruckjobnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDruckjobnr))
				' Output parameter that carries the procedure's result code.
				cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

				' Same open-or-enlist step as in Insert.
				If m_bMainConnectionIsCreatedLocal = True Then
					' open connection to persist data
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						' since the connection is managed externally set the command's transaction property to the current transaction
						' to enlist this command safely within the external transaction's scope
						cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				' Completes before the output code is read.
				cmdToExecute.ExecuteNonQuery()
				' The result code is kept in m_iErrorCode for callers to inspect afterwards.
				m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
                ' Zero means success; any other code, or Null, throws.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Druckjob_Delete' reported the ErrorCode: " + m_iErrorCode.ToString())
                End If
				' Returns True or throws; it never returns False.
				Return True

			Catch e As Exception
				' Wraps the exception with this class and method name, keeping the original as
				' InnerException.
				Throw New Exception("clsEDEX_BL_Druckjob::Delete::Error occured.", e)
			Finally
				' Closes only a locally created connection.
				If m_bMainConnectionIsCreatedLocal = True Then
					' close connection to persist data
					m_scoMainConnection.Close()
				End If
				' Disposed on every path.
				cmdToExecute.Dispose()
			End Try

		End Function

		''' <summary>
		''' Fills a DataTable from the procedure and, when at least one row comes back, copies row 0
		''' into every field. Callers can therefore use either the returned table or the properties.
		''' </summary>
		Public Overrides Function SelectOne() As DataTable

			' Created outside the Try block so that the Finally block can always dispose it.
			Dim cmdToExecute As SqlCommand = New SqlCommand
			' The key and error code are the only parameters this procedure receives.
			cmdToExecute.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Druckjob_SelectOne]"	' save the name of the stored procedure as a property of the of the command
			cmdToExecute.CommandType = CommandType.StoredProcedure              ' save the command type as stored procedure

			' Named after the table so that callers can tell the result apart.
			Dim toReturn As DataTable = New DataTable("EDEX_BL_Druckjob")
			' Created before the Try block so that the Finally block can always dispose it.
			Dim adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

			' The command uses whatever connection the base class holds.
			cmdToExecute.Connection = m_scoMainConnection
			' Parameter creation, filling and row copying all sit inside the Try block, so any
			' failure is wrapped below.
			Try
				'Create Parameters and configure parameter property.
				cmdToExecute.Parameters.Add(New SqlParameter("@idruckjobnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDruckjobnr))
				' Output parameter that carries the procedure's result code.
				cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

				' Same open-or-enlist step as in Insert. The adapter then runs on the connection
				' in whatever state this leaves it.
				If m_bMainConnectionIsCreatedLocal = True Then
					' open connection to persist data
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						' since the connection is managed externally set the command's transaction property to the current transaction
						' to enlist this command safely within the external transaction's scope
						cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

                ' Fill closes its reader when it finishes, which is what makes the output error
                ' code readable on the next line.
                adapter.Fill(toReturn)

                ' Checked only after the rows are loaded. A nonzero code throws before any field
                ' is overwritten, and the filled table is discarded.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
                ' Zero means success; any other code, or Null, throws.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Druckjob_SelectOne' reported the ErrorCode: " + m_iErrorCode.ToString())
                End If

				' With zero rows, no field is touched: after setting iDruckjobnr to a key with no
				' match, every other field keeps its earlier value, the empty table is returned,
				' and no exception is raised. Only row 0 is copied when there are several.
				If toReturn.Rows.Count > 0 Then
                    ' No DBNull check on the key; a DBNull here would fail the cast and surface as
                    ' the wrapped exception.
                    m_iDruckjobnr = New SqlTypes.SqlInt32(CType(toReturn.Rows(0).Item("druckjobnr"), Integer))
                    ' Each nullable column follows the same pattern: DBNull becomes the matching
                    ' SqlTypes Null, anything else is cast and wrapped.
                    If (toReturn.Rows(0).Item("auslieferungnr") Is Convert.DBNull) Then
                        m_iAuslieferungnr = SqlTypes.SqlInt32.Null
                    Else
                        m_iAuslieferungnr = New SqlTypes.SqlInt32(CType(toReturn.Rows(0).Item("auslieferungnr"), Integer))
                    End If
                    ' Strings follow the same DBNull-to-Null pattern.
                    If (toReturn.Rows(0).Item("tgnummer") Is Convert.DBNull) Then
                        m_sTgnummer = SqlTypes.SqlString.Null
                    Else
                        m_sTgnummer = New SqlTypes.SqlString(CType(toReturn.Rows(0).Item("tgnummer"), String))
                    End If
                    If (toReturn.Rows(0).Item("anzahl_dokument") Is Convert.DBNull) Then
                        m_iAnzahl_dokument = SqlTypes.SqlInt32.Null
                    Else
                        m_iAnzahl_dokument = New SqlTypes.SqlInt32(CType(toReturn.Rows(0).Item("anzahl_dokument"), Integer))
                    End If
                    ' Dates follow the same pattern, converted through Date into SqlDateTime.
                    If (toReturn.Rows(0).Item("aufbereitet_am") Is Convert.DBNull) Then
                        m_daAufbereitet_am = SqlTypes.SqlDateTime.Null
                    Else
                        m_daAufbereitet_am = New SqlTypes.SqlDateTime(CType(toReturn.Rows(0).Item("aufbereitet_am"), Date))
                    End If
                    If (toReturn.Rows(0).Item("gedruckt_am") Is Convert.DBNull) Then
                        m_daGedruckt_am = SqlTypes.SqlDateTime.Null
                    Else
                        m_daGedruckt_am = New SqlTypes.SqlDateTime(CType(toReturn.Rows(0).Item("gedruckt_am"), Date))
                    End If
                    ' Same DBNull-to-Null pattern as the other columns.
                    If (toReturn.Rows(0).Item("status") Is Convert.DBNull) Then
                        m_iStatus = SqlTypes.SqlInt32.Null
                    Else
                        m_iStatus = New SqlTypes.SqlInt32(CType(toReturn.Rows(0).Item("status"), Integer))
                    End If
                    If (toReturn.Rows(0).Item("bemerkung") Is Convert.DBNull) Then
                        m_sBemerkung = SqlTypes.SqlString.Null
                    Else
                        m_sBemerkung = New SqlTypes.SqlString(CType(toReturn.Rows(0).Item("bemerkung"), String))
                    End If
                    ' The bit column arrives as Boolean and is wrapped in SqlBoolean.
                    If (toReturn.Rows(0).Item("aktiv") Is Convert.DBNull) Then
                        m_bAktiv = SqlTypes.SqlBoolean.Null
                    Else
                        m_bAktiv = New SqlTypes.SqlBoolean(CType(toReturn.Rows(0).Item("aktiv"), Boolean))
                    End If

                    ' The image column arrives as a Byte array. Its length later sizes the blob
                    ' parameter when the object is saved again.
                    If (toReturn.Rows(0).Item("pdfdokument") Is Convert.DBNull) Then
						m_blobPdfdokument = SqlTypes.SqlBinary.Null
					Else
                        m_blobPdfdokument = New SqlTypes.SqlBinary(CType(toReturn.Rows(0).Item("pdfdokument"), Byte()))
					End If


					' The standard columns after the blob are copied with the same DBNull-to-Null
					' pattern.
					If (toReturn.Rows(0).Item("erstellt_am") Is Convert.DBNull) Then
                        m_daErstellt_am = SqlTypes.SqlDateTime.Null
					Else
                        m_daErstellt_am = New SqlTypes.SqlDateTime(CType(toReturn.Rows(0).Item("erstellt_am"), Date))
					End If

					If (toReturn.Rows(0).Item("mutiert_am") Is Convert.DBNull) Then
                        m_daMutiert_am = SqlTypes.SqlDateTime.Null
					Else
                        m_daMutiert_am = New SqlTypes.SqlDateTime(CType(toReturn.Rows(0).Item("mutiert_am"), Date))
					End If

					If (toReturn.Rows(0).Item("mutierer") Is Convert.DBNull) Then
                        m_iMutierer = SqlTypes.SqlInt32.Null
					Else
                        m_iMutierer = New SqlTypes.SqlInt32(CType(toReturn.Rows(0).Item("mutierer"), Integer))
					End If

					' The last column copied, so every field now reflects row 0.
					If (toReturn.Rows(0).Item("mandantnr") Is Convert.DBNull) Then
                        m_iMandantnr = SqlTypes.SqlInt32.Null
					Else
                        m_iMandantnr = New SqlTypes.SqlInt32(CType(toReturn.Rows(0).Item("mandantnr"), Integer))
					End If

				End If

				' Returns the whole table, not just the copied row.
				Return toReturn

			Catch e As Exception
				' Wraps the exception with this class and method name, keeping the original as
				' InnerException.
				Throw New Exception("clsEDEX_BL_Druckjob::SelectOne::Error occured.", e)
			Finally
				' Closes only a locally created connection.
				If m_bMainConnectionIsCreatedLocal = True Then
					' close connection to persist data
					m_scoMainConnection.Close()
				End If
				' Both the command and the adapter are disposed on every path.
				cmdToExecute.Dispose()
				adapter.Dispose()
			End Try

		End Function

		''' <summary>
		''' Returns every row as a DataTable and changes no field except m_iErrorCode.
		''' </summary>
		Public Overrides Function SelectAll() As DataTable

			' Created outside the Try block so that the Finally block can always dispose it.
			Dim cmdToExecute As SqlCommand = New SqlCommand
			cmdToExecute.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Druckjob_SelectAll]"	' save the name of the stored procedure as a property of the of the command
			cmdToExecute.CommandType = CommandType.StoredProcedure              ' save the command type as stored procedure

			' Uses the same table name as SelectOne.
			Dim toReturn As DataTable = New DataTable("EDEX_BL_Druckjob")
			' Created before the Try block so that the Finally block can always dispose it.
			Dim adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

			' The command uses whatever connection the base class holds.
			cmdToExecute.Connection = m_scoMainConnection
			' Parameter creation and filling both sit inside the Try block, so any failure is
			' wrapped below.
			Try
				'Create Parameters and configure parameter property.
				cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

				' Same open-or-enlist step as in Insert.
				If m_bMainConnectionIsCreatedLocal = True Then
					' open connection to persist data
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						' since the connection is managed externally set the command's transaction property to the current transaction
						' to enlist this command safely within the external transaction's scope
						cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

                ' Completes before the output code is read.
                adapter.Fill(toReturn)

                ' The result code is kept in m_iErrorCode for callers to inspect afterwards.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
                ' Zero means success; any other code, or Null, throws.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Druckjob_SelectAll' reported the ErrorCode: " + m_iErrorCode.ToString())
                End If

				' An empty table is returned without error when the procedure yields no rows.
				Return toReturn

			Catch e As Exception
				' Wraps the exception with this class and method name, keeping the original as
				' InnerException.
				Throw New Exception("clsEDEX_BL_Druckjob::SelectAll::Error occured.", e)
			Finally
				' Closes only a locally created connection.
				If m_bMainConnectionIsCreatedLocal = True Then
					' close connection to persist data
					m_scoMainConnection.Close()
				End If
				' Both the command and the adapter are disposed on every path.
				cmdToExecute.Dispose()
				adapter.Dispose()
			End Try

		End Function

		' Autogenerated Property Get and Set. Property Setters can be changed to custom Functions to ensure Datatype-Specific Restrictions.

#Region "Properties"

        ''' <summary>
        ''' The only property that validates its input. Even so, the field is still Null until it is
        ''' first assigned or loaded by SelectOne.
        ''' </summary>
        Public Property iDruckjobnr() As SqlTypes.SqlInt32
            Get
                Return m_iDruckjobnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                ' Rejects Null, because the key parameter is declared non-nullable in every
                ' procedure that uses it.
                If Value.IsNull = True Then
                    Throw New ArgumentOutOfRangeException("iDruckjobnr", "iDruckjobnr can't be NULL")
                End If
                m_iDruckjobnr = Value
            End Set
        End Property

        ''' <summary>
        ''' Like every setter except iDruckjobnr, this one accepts any value, including Null,
        ''' without range checks.
        ''' </summary>
        Public Property iAuslieferungnr() As SqlTypes.SqlInt32
            Get
                Return m_iAuslieferungnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iAuslieferungnr = Value
            End Set
        End Property

        ''' <summary>
        ''' Values longer than 255 characters are cut to 255 by the parameter size when saved.
        ''' </summary>
        Public Property sTgnummer() As SqlTypes.SqlString
            Get
                Return m_sTgnummer
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sTgnummer = Value
            End Set
        End Property

        ''' <summary>
        ''' No range check: zero, negative and Null counts are all passed through as given.
        ''' </summary>
        Public Property iAnzahl_dokument() As SqlTypes.SqlInt32
            Get
                Return m_iAnzahl_dokument
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iAnzahl_dokument = Value
            End Set
        End Property

        ''' <summary>
        ''' Set by callers or by SelectOne.
        ''' </summary>
        Public Property daAufbereitet_am() As SqlTypes.SqlDateTime
            Get
                Return m_daAufbereitet_am
            End Get
            Set(ByVal Value As SqlTypes.SqlDateTime)
                m_daAufbereitet_am = Value
            End Set
        End Property

        ''' <summary>
        ''' Accepts Null, which is saved as NULL.
        ''' </summary>
        Public Property daGedruckt_am() As SqlTypes.SqlDateTime
            Get
                Return m_daGedruckt_am
            End Get
            Set(ByVal Value As SqlTypes.SqlDateTime)
                m_daGedruckt_am = Value
            End Set
        End Property

        ''' <summary>
        ''' The meaning of each value is not checked here; any integer, or Null, is stored.
        ''' </summary>
        Public Property iStatus() As SqlTypes.SqlInt32
            Get
                Return m_iStatus
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iStatus = Value
            End Set
        End Property

        ''' <summary>
        ''' Values longer than 255 characters are cut to 255 when saved, as with sTgnummer.
        ''' </summary>
        Public Property sBemerkung() As SqlTypes.SqlString
            Get
                Return m_sBemerkung
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sBemerkung = Value
            End Set
        End Property

        ''' <summary>
        ''' A Null value is saved as a NULL bit.
        ''' </summary>
        Public Property bAktiv() As SqlTypes.SqlBoolean
            Get
                Return m_bAktiv
            End Get
            Set(ByVal Value As SqlTypes.SqlBoolean)
                m_bAktiv = Value
            End Set
        End Property

		''' <summary>
		''' The length of the value becomes the parameter size on the next Insert or Update; a Null
		''' value gives size 0.
		''' </summary>
		Public Property blobPdfdokument() As SqlTypes.SqlBinary
			Get
				Return m_blobPdfdokument
			End Get
			Set(ByVal Value As SqlTypes.SqlBinary)
				m_blobPdfdokument = Value
			End Set
		End Property

		''' <summary>
		''' Not set automatically by Insert or Update; whatever the caller assigns, or Null, is
		''' sent.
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
		''' Same rule as daErstellt_am: only the caller's value, or Null, is sent.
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
		''' Passed through unchecked, including Null.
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
		''' Passed through unchecked, including Null.
		''' </summary>
		Public Property iMandantnr() As SqlTypes.SqlInt32
			Get
				Return m_iMandantnr
			End Get
			Set(ByVal Value As SqlTypes.SqlInt32)
				m_iMandantnr = Value
			End Set
		End Property

#End Region

	End Class
End Namespace
