Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
Public Class clsWindowPositions
	Inherits edokaDB.clsDBInteractionBase

    ''' <summary>
    ''' These fields hold the current record between calls. Each method reads them to build its
    ''' parameters, and only Insert and SelectOne write them back from the database.
    ''' </summary>
    Private m_iTopleft As SqlInt32
    Private m_iWidth As SqlInt32
    Private m_iHeight As SqlInt32
    ''' <summary>
    ''' The key field. Unlike the other fields it is sent with isNullable False wherever it is an
    ''' input.
    ''' </summary>
    Private m_iEintragnr As SqlInt32
    Private m_iMitarbeiternr As SqlInt32
    Private m_sWindow As SqlString

#Region "Methods"

    ''' <summary>
    ''' Sends every field except the key to the insert procedure. It returns True only when the
    ''' procedure reports error code 0, and any failure arrives as an exception, never as False.
    ''' </summary>
    Public Overrides Function Insert() As Boolean

        Dim InsertCommand As New SqlCommand
        With InsertCommand
            .CommandText = "dbo.[pr_WindowPositions_Insert]"
            .CommandType = CommandType.StoredProcedure


            ' Every method uses the shared connection. m_bMainConnectionIsCreatedLocal decides
            ' whether this class opens and closes it or the connection provider manages it.
            .Connection = m_scoMainConnection

            Try
			  ' Source column and row version only matter for data adapter updates and have no
			  ' effect on this direct call.
			  .Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMitarbeiternr))
			  ' The size of 255 truncates longer window names to 255 characters before they are
			  ' sent.
			  .Parameters.Add(New SqlParameter("@swindow", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sWindow))
			  ' Position and size are passed through as set, with no range check in this class, so
			  ' negative or Null values reach the procedure unchanged.
			  .Parameters.Add(New SqlParameter("@itopleft", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iTopleft))
			  .Parameters.Add(New SqlParameter("@iwidth", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iWidth))
			  .Parameters.Add(New SqlParameter("@iheight", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iHeight))
			  ' The procedure assigns the key through this output parameter. After the call it is
			  ' copied into m_iEintragnr so that Update, Delete and SelectOne can target the new
			  ' row.
			  .Parameters.Add(New SqlParameter("@ieintragnr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iEintragnr))
			  ' The error code is the procedure's own status, separate from SQL exceptions. Each
			  ' method treats any nonzero value as a failure.
			  .Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                ' If the base class created the connection, this method opens and closes it.
                ' Otherwise the caller owns the connection and must have it open. The command then
                ' joins any pending transaction, because SqlClient rejects a command that lacks
                ' the connection's active transaction.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' The row count returned by ExecuteNonQuery is ignored. Success is judged only by
                ' @iErrorCode.
                .ExecuteNonQuery()
                ' The new key is copied before the error code is checked. A nonzero code therefore
                ' still leaves whatever key the procedure returned in m_iEintragnr.
                m_iEintragnr = New SqlInt32(CType(.Parameters("@ieintragnr").Value, SqlInt32))
                m_iErrorCode = New SqlInt32(CType(.Parameters("@iErrorCode").Value, SqlInt32))

                ' The exception thrown here is wrapped again by the Catch below. Callers therefore
                ' receive the Insert exception, with this one as its InnerException.
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_WindowPositions_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
                Else
                    Return True
                End If
            Catch exc As Exception
                ' Connection errors, SqlException and the error-code exception all end up here.
                ' Callers get one exception type with the method name and must read InnerException
                ' for the cause.
                Throw New Exception("clsWindowPositions::Insert::Error occured.", exc)
            Finally
                ' Finally also runs after Return, so a locally created connection is closed on
                ' every path.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                ' Disposing the command leaves the connection as it is, so a provider-owned
                ' connection stays open for the caller's next command.
                .Dispose()
            End Try
        End With

    End Function

    ''' <summary>
    ''' Sends the key together with all five other fields to the update procedure, Null ones
    ''' included. Like Insert it returns True or throws, and the only field it changes is
    ''' m_iErrorCode.
    ''' </summary>
    Public Overrides Function Update() As Boolean

        Dim UpdateCommand As New SqlCommand
        With UpdateCommand
            .CommandText = "dbo.[pr_WindowPositions_Update]"
            .CommandType = CommandType.StoredProcedure

            .Connection = m_scoMainConnection

            Try
				' Update, Delete and SelectOne all locate the row by m_iEintragnr. It must be set
				' first, through iEintragnr, Insert or SelectOne.
				.Parameters.Add(New SqlParameter("@ieintragnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iEintragnr))
				.Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMitarbeiternr))
				.Parameters.Add(New SqlParameter("@swindow", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sWindow))
				.Parameters.Add(New SqlParameter("@itopleft", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iTopleft))
				.Parameters.Add(New SqlParameter("@iwidth", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iWidth))
				.Parameters.Add(New SqlParameter("@iheight", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iHeight))
				.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
				If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    ' Without a pending transaction in the provider, the command runs outside any
                    ' transaction and takes effect on its own.
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                .ExecuteNonQuery()
                ' Only the error code decides success. A key that matches no row counts as a
                ' failure here only if the procedure reports it in @iErrorCode.
                m_iErrorCode = New SqlInt32(CType(.Parameters("@iErrorCode").Value, SqlInt32))

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_WindowPositions_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
                Else
                    Return True
                End If
            Catch exc As Exception
                Throw New Exception("clsWindowPositions::Update::Error occured.", exc)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                .Dispose()
            End Try
        End With

    End Function

    ''' <summary>
    ''' Removes the row identified by m_iEintragnr. The fields keep their values afterwards, so a
    ''' following Insert would store the same data again under whatever key the procedure assigns.
    ''' </summary>
    Public Overrides Function Delete() As Boolean

        Dim DeleteCommand As New SqlCommand

        With DeleteCommand

            .CommandText = "dbo.[pr_WindowPositions_Delete]"
            .CommandType = CommandType.StoredProcedure

            .Connection = m_scoMainConnection

            Try
				.Parameters.Add(New SqlParameter("@ieintragnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iEintragnr))
				.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
				If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                .ExecuteNonQuery()
                ' As in the other methods, the code is read after execution and stored in
                ' m_iErrorCode before the check, so the caller can read it even after the
                ' exception.
                m_iErrorCode = New SqlInt32(CType(.Parameters("@iErrorCode").Value, SqlInt32))

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_WindowPositions_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
                Else
                    Return True
                End If
            Catch exc As Exception
                Throw New Exception("clsWindowPositions::Delete::Error occured.", exc)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                .Dispose()
            End Try
        End With

    End Function

    ''' <summary>
    ''' Loads one record by m_iEintragnr into the fields and also returns it as a table.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable
        Dim SelectOneCommand As New SqlCommand
        Dim SelectOneAdapter As SqlDataAdapter
        ' The table is created before Try so that the same object can be filled and returned. On
        ' any error it is discarded along with the exception.
        Dim SelectOneReturnValue As New DataTable("WindowPositions")

        ' The adapter wraps the command before the command's text, type and connection are set. It
        ' reads them only when Fill runs, so this order works.
        SelectOneAdapter = New SqlDataAdapter(SelectOneCommand)

        With SelectOneCommand

            .CommandText = "dbo.[pr_WindowPositions_SelectOne]"
            .CommandType = CommandType.StoredProcedure

            .Connection = m_scoMainConnection

            Try
				' Only the key and the error code are passed. The other fields play no part in
				' which row is selected.
				.Parameters.Add(New SqlParameter("@ieintragnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iEintragnr))
				.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill reads the whole result set first. Output parameters such as @iErrorCode are
                ' only populated after that, so the code is read afterwards.
                SelectOneAdapter.Fill(SelectOneReturnValue)
                m_iErrorCode = New SqlInt32(CType(.Parameters("@iErrorCode").Value, SqlInt32))

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_WindowPositions_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
                Else

				  ' An empty result leaves every field unchanged and returns the empty table.
				  ' Otherwise only the first row is copied, and DBNull columns become the Null
				  ' value of the field's type.
				  If SelectOneReturnValue.Rows.Count > 0 Then
					  ' Only the key column is converted without a DBNull test, while every other
					  ' column is tested first. A DBNull key would make CInt throw, and that error
					  ' is wrapped like any other.
					  m_iEintragnr = New SqlInt32(CInt(SelectOneReturnValue.Rows(0)("eintragnr")))
					  ' Columns are looked up by name. If the procedure renames or drops a result
					  ' column, the DataRow indexer throws an ArgumentException.
					  If SelectOneReturnValue.Rows(0)("mitarbeiternr") Is DBNull.Value Then
						  m_iMitarbeiternr = SqlInt32.Null
					  Else
						  m_iMitarbeiternr = New SqlInt32(CInt(SelectOneReturnValue.Rows(0)("mitarbeiternr")))
					  End If
					  If SelectOneReturnValue.Rows(0)("window") Is DBNull.Value Then
						  m_sWindow = SqlString.Null
					  Else
						  m_sWindow = New SqlString(CStr(SelectOneReturnValue.Rows(0)("window")))
					  End If
					  If SelectOneReturnValue.Rows(0)("topleft") Is DBNull.Value Then
						  m_iTopleft = SqlInt32.Null
					  Else
						  m_iTopleft = New SqlInt32(CInt(SelectOneReturnValue.Rows(0)("topleft")))
					  End If
					  If SelectOneReturnValue.Rows(0)("width") Is DBNull.Value Then
						  m_iWidth = SqlInt32.Null
					  Else
						  m_iWidth = New SqlInt32(CInt(SelectOneReturnValue.Rows(0)("width")))
					  End If
					  If SelectOneReturnValue.Rows(0)("height") Is DBNull.Value Then
						  m_iHeight = SqlInt32.Null
					  Else
						  m_iHeight = New SqlInt32(CInt(SelectOneReturnValue.Rows(0)("height")))
					  End If
					End If
					' The returned table holds every row the procedure produced, even though only
					' the first was copied into the fields.
					Return SelectOneReturnValue
                End If
            Catch exc As Exception
                Throw New Exception("clsWindowPositions::SelectOne::Error occured.", exc)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                .Dispose()
                ' The command and adapter are local to this call and disposed here, so nothing is
                ' reused by the next call.
                SelectOneAdapter.Dispose()
            End Try
        End With
    End Function

    ''' <summary>
    ''' Returns every row as a table. Unlike SelectOne, it never changes the record fields.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable

        Dim SelectAllCommand As New SqlCommand
        Dim SelectAllAdapter As SqlDataAdapter
        Dim SelectAllReturnValue As New DataTable("WindowPositions")


        ' The adapter is bound to the command in the same way as in SelectOne, before its
        ' properties are set.
        SelectAllAdapter = New SqlDataAdapter(SelectAllCommand)

        With SelectAllCommand

            .CommandText = "dbo.[pr_WindowPositions_SelectAll]"
            .CommandType = CommandType.StoredProcedure

            .Connection = m_scoMainConnection

            Try
				' No filter parameter is sent, so this class has no way to narrow the rows
				' returned.
				.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill adds columns from the result schema to the empty table, so the table's
                ' columns follow whatever the procedure returns.
                SelectAllAdapter.Fill(SelectAllReturnValue)
                m_iErrorCode = New SqlInt32(CType(.Parameters("@iErrorCode").Value, SqlInt32))

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_WindowPositions_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
                Else
                    ' On success the caller receives the table. It is not cached in a field, so
                    ' every call queries the database again.
                    Return SelectAllReturnValue
                End If
            Catch exc As Exception
                Throw New Exception("clsWindowPositions::SelectAll::Error occured.", exc)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                .Dispose()
                SelectAllAdapter.Dispose()
            End Try
        End With
    End Function

#End Region

#Region "Properties"

    ''' <summary>
    ''' Only the key rejects Null. The other properties accept it, and it is sent to the procedures
    ''' as a database NULL.
    ''' </summary>
    Public Property iEintragnr() As SqlInt32
        Get
            ' Returns the key as currently held, whether it came from the setter, from Insert's
            ' output parameter or from SelectOne.
            Return m_iEintragnr
        End Get
        Set(ByVal value As SqlInt32)
            If value.IsNull Then
                ' The field keeps its previous value when Null is rejected.
                ' ArgumentOutOfRangeException names the property as its parameter.
                Throw New System.ArgumentOutOfRangeException("iEintragnr", "iEintragnr can't be NULL")
            Else
                m_iEintragnr = value
            End If
        End Set
    End Property

	''' <summary>
	''' This setter and the ones below store any value without checks. Nothing reaches the database
	''' until Insert or Update runs.
	''' </summary>
	Public Property iMitarbeiternr() As SqlInt32
		Get
			Return m_iMitarbeiternr
		End Get
		Set(ByVal value As SqlInt32)
			m_iMitarbeiternr = value
		End Set
	End Property

	''' <summary>
	''' A value longer than 255 characters is accepted and returned unchanged here. It is only
	''' shortened when a procedure parameter is built from it.
	''' </summary>
	Public Property sWindow() As SqlString
		Get
			Return m_sWindow
		End Get
		Set(ByVal value As SqlString)
			m_sWindow = value
		End Set
	End Property

	''' <summary>
	''' The stored value is exactly what the caller set. No conversion between coordinate systems
	''' happens in this class.
	''' </summary>
	Public Property iTopleft() As SqlInt32
		Get
			Return m_iTopleft
		End Get
		Set(ByVal value As SqlInt32)
			m_iTopleft = value
		End Set
	End Property

	''' <summary>
	''' There is no check that width or height is positive. Zero or negative values are kept and
	''' sent as they are.
	''' </summary>
	Public Property iWidth() As SqlInt32
		Get
			Return m_iWidth
		End Get
		Set(ByVal value As SqlInt32)
			m_iWidth = value
		End Set
	End Property

	Public Property iHeight() As SqlInt32
		Get
			Return m_iHeight
		End Get
		Set(ByVal value As SqlInt32)
			' After SelectOne this field holds the loaded height, or Null if that column was
			' DBNull.
			m_iHeight = value
		End Set
	End Property

#End Region


End Class

End Namespace
